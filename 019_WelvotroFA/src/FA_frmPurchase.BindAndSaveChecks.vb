' Drives a fixed-asset purchase document form: it fills the lookup combos, binds the header
' controls to the current row of List.ListBind, loads the list and detail grid through List, and
' checks the document before it is saved. The List object holds the shared state (ListBind,
' ListData, DetailData, Trans), together with iStatus and MenuAllow.MenuID. BefSave checks in two
' stages. Step 1 checks only the key header fields. Any other step first commits pending edits,
' then checks the remaining header fields, the project and job where the debt account asks for
' them, and the detail rows through IsCheckDetail. It then assigns an automatic number where one
' applies and rejects a duplicate document number.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL

Partial Public Class FA_frmPurchase
    Inherits Libs.JS_Form


    ''' <summary>
    ''' Each combo gets its own lister object with a WHERE filter, and every filter here leaves out
    ''' locked rows. The supplier and debt-object combos both list only vendors, while the staff
    ''' combo lists only employees.
    ''' </summary>
    Private Sub ComboLoad()
        'Branch
        Dim oBranch As New AD_cmbBranchList
        With oBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1 'Get MRP
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'Object
        Dim oObject As New CL_cmbObjectList
        With oObject
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0) AND (IsVendor=1)"
            .DataLoad()
        End With
        Dim oDebtObj As New CL_cmbObjectList
        With oDebtObj
            .Combo = cmbDebtObjID
            .Where = " WHERE (IsLocked=0) AND (IsVendor=1)"
            .DataLoad()
        End With
        Dim oStaff As New CL_cmbObjectList
        With oStaff
            .Combo = cmbStaffID
            .Where = " WHERE (IsLocked=0) AND (IsEmployee=1)"
            .DataLoad()
        End With
        'Account
        Dim oDebtAcct As New CL_cmbAccountList
        With oDebtAcct
            .Combo = cmbDebtAcctID
            ' Debt accounts are limited to leaf accounts (IsParent=0) whose iAccount is 2 or 3,
            ' and the VAT account to leaf accounts with iAccount 4. The import tax, import VAT and
            ' ECS combos below filter by AccountID prefix instead.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (2,3)))"
            .DataLoad()
        End With
        Dim oVatAcct As New CL_cmbAccountList
        With oVatAcct
            .Combo = cmbVatAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=4))"
            .DataLoad()
        End With
        Dim oTax As New CL_cmbAccountList
        With oTax
            .Combo = cmbTaxImpAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '3333%'))"
            .DataLoad()
        End With
        Dim oVat As New CL_cmbAccountList
        With oVat
            .Combo = cmbVatImpAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '33312%'))"
            .DataLoad()
        End With
        Dim oEcs As New CL_cmbAccountList
        With oEcs
            .Combo = cmbEcsAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '3332%'))"
            .DataLoad()
        End With
        Dim oProj As New CL_cmbProjectList
        With oProj
            .Combo = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim oJob As New CL_cmbJobList
        With oJob
            .Combo = cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim oCost As New CL_cmbCostList
        With oCost
            .Combo = cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim oPay As New CL_cmbPaymentList
        With oPay
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim oNation As New CL_cmbNationList
        With oNation
            .Combo = cmbCusNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim oDevTruck As New CL_cmbTruckList
        With oDevTruck
            .Combo = cmbDevTruckID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim oOrgl As New CL_cmbForgList
        With oOrgl
            .Combo = cmbOrglID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' The three status combos share AP_cmbSystemList and differ only in FilterID, which
        ' selects the option set each one shows.
        Dim iData As New AP_cmbSystemList
        With iData
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
        Dim iApp As New AP_cmbSystemList
        With iApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim iClose As New AP_cmbSystemList
        With iClose
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds each header control to the column of the same name in List.ListBind, with formatting
    ''' enabled on every binding. Date editors bind DateTime, nudOrglRate binds Value, chkIsImport
    ''' binds Checked, and all others, combos included, bind Text, so a combo stores the code shown
    ''' as its text. WinForms throws if a second binding is added to the same control property, so
    ''' this should run only once per form.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbOrglID.DataBindings.Add("Text", List.ListBind, "OrglID", True)
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        cmbDebtObjID.DataBindings.Add("Text", List.ListBind, "DebtObjID", True)
        cmbStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        cmbTaxImpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "TaxImpAcctID", True))
        cmbVatImpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatImpAcctID", True))
        cmbEcsAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "EcsAcctID", True))
        cmbProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        cmbJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        cmbCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))

        chkIsImport.DataBindings.Add(New Binding("Checked", List.ListBind, "IsImport", True))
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
        cmbDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))
    End Sub
    ''' <summary>
    ''' Reloads the list with the given filter, then points the list grid and the action bar at the
    ''' same ListBind the header controls use, so moving through records in either place moves the
    ''' header.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Reads iStatus, the menu ID and the current header values straight from the bound controls
    ''' before ActionBarGet, so the record the action bar works on must already be shown in those
    ''' controls.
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
    ''' Asks AD_clsTransAuto for the next number from the menu, document date, iData, branch and
    ''' supplier, with the bank account left empty. The number is written to the textbox, and
    ''' ListWrite then pushes the control values back through List.
    ''' </summary>
    Private Sub SetAutoID()
        Dim oAuto As New AD_clsTransAuto
        With oAuto
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .iData = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
        End With
        txtDocumentID.Text = oAuto.NextID
        List.ListWrite()
    End Sub
    ''' <summary>
    ''' Returns False on the first group that fails and True only when every check passes. A
    ''' JS_ErrorValidate result of True means the control failed. The checks are joined with Or
    ''' rather than OrElse, so every call in a group runs and every empty field in that group gets
    ''' its error mark at once.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        If JS_Funs.JS_ErrorValidate(cldDocumentDate, "") Or JS_Funs.JS_ErrorValidate(cmbObjectID, "") Or _
            JS_Funs.JS_ErrorValidate(cmbOrglID, "") Or JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or _
            JS_Funs.JS_ErrorValidate(cmbiData, "") Then Return False
        ' Step 1 stops after the key header fields; any other step value goes on to the full
        ' check.
        If _Step = 1 Then Return True

        ' Moving focus off the current editor and ending the current edit on both tables pushes
        ' uncommitted header and grid values into the data before the checks below read them.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit() 'Save Table
        Me.BindingContext(List.DetailData).EndCurrentEdit() 'Save Detail

        If JS_Funs.JS_ErrorValidate(txtMemo1, "") Or JS_Funs.JS_ErrorValidate(cldDebtDate, "") Or _
            JS_Funs.JS_ErrorValidate(cmbDebtObjID, "") Or JS_Funs.JS_ErrorValidate(cmbStaffID, "") Or _
            JS_Funs.JS_ErrorValidate(cmbPaymentID, "") Or JS_Funs.JS_ErrorValidate(cmbDebtAcctID, "") Or _
            JS_Funs.JS_ErrorValidate(cmbTaxImpAcctID, "") Or JS_Funs.JS_ErrorValidate(cmbVatImpAcctID, "") Or _
            JS_Funs.JS_ErrorValidate(cmbEcsAcctID, "") Or JS_Funs.JS_ErrorValidate(cmbVatAcctID, "") Then Return False
        ' A project is required only when the selected debt account's IsProj column is 1. A job is
        ' required in the same way through IsJob.
        If cmbDebtAcctID.GetColumnValue("IsProj") = 1 Then
            If JS_Funs.JS_ErrorValidate(cmbProjID, "") Then Return False
        End If
        If cmbDebtAcctID.GetColumnValue("IsJob") = 1 Then
            If JS_Funs.JS_ErrorValidate(cmbJobID, "") Then Return False
        End If

        'Check detail
        If Not dgvDetail.RowCount > 0 OrElse (List.DetailData.Rows.Count = 1 AndAlso List.DetailData.Rows(0).Item("AssetID").Equals("")) Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        Else
            ' An empty invoice remark defaults to the AssetName of the first detail row.
            If txtInvRemark.Text.Equals("") Then List.ListSet("InvRemark", List.DetailData.Rows(0)("AssetName"))
        End If

        dgvDetail.ErrorReset()
        If Not IsCheckDetail() Then Return False
        ' A nonzero BaseAmtTax column total ticks the import flag. This happens after the edits
        ' above were committed.
        If dgvDetail.Columns("BaseAmtTax").SummaryItem.SummaryValue <> 0 Then chkIsImport.Checked = True
        ' Automatic numbering runs only when the transaction is set to auto and iStatus is 2. It
        ' runs before the document ID is checked, so the generated number is what gets validated.
        If List.Trans.IsAuto Then
            If iStatus = 2 Then SetAutoID()
        End If
        If JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then Return False
        ' ListExists reports the number as already used; the error icon is placed at the left of
        ' the document ID box.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Loads the saved layout keyed by the menu ID plus "D". The behaviour options set afterwards
    ''' take effect whatever the layout holds: add and delete rows, inplace editing, cell
    ''' multi-select and no sorting.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim oLayout As New JS_GridLayout
        With oLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
        'Set property
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        'TaxID
        Dim cmbVatID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("VatID").ColumnEdit, Libs.JS_ComboX)
        Dim oVat As New CL_cmbVatList
        With oVat
            .ComboX = cmbVatID
            .Where = " WHERE ((IsLocked=0) AND (IsOutput=0))"
            .DataLoad()
        End With
        Dim cmbAssetID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("AssetID").ColumnEdit, Libs.JS_ComboX)
        Dim oAsset As New FA_cmbAssetList
        With oAsset
            .ComboX = cmbAssetID
            .Where = " WHERE (F.BranchID3 IS NOT NULL)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Does nothing until the form is shown; otherwise it reloads the detail through List and
    ''' rebinds the grid to the new table.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    ''' <summary>
    ''' Requests a new detail row only when iStatus is above 1 and detail data exists. It also needs
    ''' the grid to be empty, or the focus to be on the last row with a non-empty AssetID. This
    ''' keeps blank rows from stacking up and leaves rows in the middle of the grid alone.
    ''' AcceptChanges first marks every existing row unchanged, and the total summary is then
    ''' refreshed.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= 1 Then Exit Sub
        If List.DetailData Is Nothing Then Exit Sub
        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary() 'Set Total
        Dim Row As DataRow
        ' The empty branch is deliberate: with no rows the code falls through so that the first
        ' row gets created.
        If dgvDetail.RowCount <= 0 Then
        ElseIf dgvDetail.FocusedRowHandle < dgvDetail.RowCount - 1 Then
            Exit Sub
        Else
            Row = dgvDetail.GetFocusedDataRow
            If Row("AssetID").Equals("") Then Exit Sub
        End If

        Dim Row1 As DataRow = List.DetailNew
        With Row1

        End With
    End Sub
    ''' <summary>
    ''' Checks every detail row and sets per-column errors for the grid to display. An empty AssetID
    ''' is allowed only on the last row, which is treated as the blank entry row. For three rows
    ''' with index 2 blank, that row is skipped, while a blank AssetID at index 1 is flagged. VAT,
    ''' cost-unit and quantity errors also make their columns visible, so the user can see the
    ''' marked cells.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        ' Accepting the changes first leaves the row states clean. ClearErrors in the loop then
        ' removes marks left by an earlier run, so only the current problems remain.
        List.DetailData.AcceptChanges()

        With List.DetailData
            For Idx As Integer = 0 To .Rows.Count - 1
                .Rows(Idx).ClearErrors()
                If .Rows(Idx)("AssetID").Equals("") Then
                    If Idx = .Rows.Count - 1 Then Continue For
                End If
                If .Rows(Idx)("AssetID").Equals("") Then .Rows(Idx).SetColumnError("AssetID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(Idx)("VatID").Equals("") Then
                    .Rows(Idx).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("VatID").Visible = True
                End If
                ' Negative unit cost and negative quantity are rejected, while zero is allowed.
                If .Rows(Idx)("CostUnit") < 0 Then
                    .Rows(Idx).SetColumnError("CostUnit", "Cấm nhập Đơn giá âm (<0)")
                    dgvDetail.Columns("CostUnit").Visible = True
                End If
                If .Rows(Idx)("InvQty") < 0 Then
                    .Rows(Idx).SetColumnError("InvQty", "Cấm nhập Số lượng (1) âm (<0).")
                    dgvDetail.Columns("InvQty").Visible = True
                End If
                ' Gives a flagged row a row-level message as well as its cell errors.
                If .Rows(Idx).HasErrors Then .Rows(Idx).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' Returns False if any row has errors. Otherwise the True preset on the function name
            ' stays as the result.
            If .HasErrors Then Return False
        End With
    End Function

End Class
