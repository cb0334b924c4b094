' Loads the lookup choices, binds the header controls, loads master and detail data, and checks a
' fixed-asset document before it is saved. ComboLoad and GridItem fill the header and grid
' editors. DataBind ties each header control to a column of List.ListBind, and DataFind loads the
' rows and points the list grid and action bar at that same ListBind. DetailLoad and DetailAddRow
' keep the detail grid on List.DetailData with one blank row at its end. BefSave runs the checks
' in two steps, using IsCheckDetail and SetAutoID, while iStatus and MenuAllow.MenuID set the
' current mode and transaction.
Option Compare Text

Imports System.Data
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.AP
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

Partial Public Class FA_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region "---- Private Functions ----"
    ''' <summary>
    ''' Each combo is filled with its own WHERE filter, and every filter except the system lists
    ''' leaves out rows with IsLocked set.
    ''' </summary>
    Private Sub ComboLoad()
        ' The branch list is also limited by the menu ID and the IsAllow flag.
        Call New AD_cmbBranchList With {.MenuID = MenuAllow.MenuID, .Combo = Me.cmbBranchID, .IsAllow = True, .iMRP = 1, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        ' The object and debt-object combos list only vendors, while the staff combo lists only
        ' employees.
        Call New CL_cmbObjectList With {.Combo = Me.cmbObjectID, .Where = " WHERE (IsLocked=0) AND (IsVendor=1)"}.DataLoad()
        Call New CL_cmbObjectList With {.Combo = Me.cmbDebtObjID, .Where = " WHERE (IsLocked=0) AND (IsVendor=1)"}.DataLoad()
        Call New CL_cmbObjectList With {.Combo = Me.cmbStaffID, .Where = " WHERE (IsLocked=0) AND (IsEmployee=1)"}.DataLoad()
        ' Only accounts with IsParent=0 can be picked here and in the next four account combos.
        Call New CL_cmbAccountList With {.Combo = Me.cmbDebtAcctID, .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (2,3)))"}.DataLoad()
        Call New CL_cmbAccountList With {.Combo = Me.cmbVatAcctID, .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=4))"}.DataLoad()
        ' The three import accounts are chosen by account-code prefix through LIKE, not by account
        ' type.
        Call New CL_cmbAccountList With {.Combo = Me.cmbTaxImpAcctID, .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '3333%'))"}.DataLoad()
        Call New CL_cmbAccountList With {.Combo = Me.cmbVatImpAcctID, .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '33312%'))"}.DataLoad()
        Call New CL_cmbAccountList With {.Combo = Me.cmbEcsAcctID, .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '3332%'))"}.DataLoad()
        Call New CL_cmbProjectList With {.Combo = Me.cmbProjID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbJobList With {.Combo = Me.cmbJobID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbCostList With {.Combo = Me.cmbCostID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbPaymentList With {.Combo = Me.cmbPaymentID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbNationList With {.Combo = Me.cmbCusNationID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbTruckList With {.Combo = Me.cmbDevTruckID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbForgList With {.Combo = Me.cmbOrglID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        ' The three system lists share one loader, and FilterID picks which set of values each one
        ' gets.
        Call New AP_cmbSystemList With {.Combo = Me.cmbiData, .FilterID = "iData"}.DataLoad()
        Call New AP_cmbSystemList With {.Combo = Me.cmbiApp, .FilterID = "iApp"}.DataLoad()
        Call New AP_cmbSystemList With {.Combo = Me.cmbiClosed, .FilterID = "iClosed"}.DataLoad()
    End Sub
    ''' <summary>
    ''' Binds every header control to a column of List.ListBind with formatting turned on, so moving
    ''' the current row refreshes all of them. WinForms rejects a second binding on the same
    ''' property, so this must run only once per form.
    ''' </summary>
    Private Sub DataBind()
        Me.txtMRowID.DataBindings.Add("Text", List.ListBind, "MRowID", True)
        Me.txtDocumentID.DataBindings.Add("Text", List.ListBind, "DocumentID", True)
        Me.cldDocumentDate.DataBindings.Add("DateTime", List.ListBind, "DocumentDate", True)
        Me.cmbBranchID.DataBindings.Add("Text", List.ListBind, "BranchID", True)
        Me.cmbObjectID.DataBindings.Add("Text", List.ListBind, "ObjectID", True)
        Me.cmbOrglID.DataBindings.Add("Text", List.ListBind, "OrglID", True)
        Me.nudOrglRate.DataBindings.Add("Value", List.ListBind, "OrglRate", True)
        Me.txtMemo1.DataBindings.Add("Text", List.ListBind, "Memo1", True)
        Me.txtMemo2.DataBindings.Add("Text", List.ListBind, "Memo2", True)
        Me.cmbiData.DataBindings.Add("Text", List.ListBind, "iData", True)
        Me.cmbiApp.DataBindings.Add("Text", List.ListBind, "iApp", True)
        Me.cmbiClosed.DataBindings.Add("Text", List.ListBind, "iClosed", True)

        Me.cldDebtDate.DataBindings.Add("DateTime", List.ListBind, "DebtDate", True)
        Me.cmbDebtObjID.DataBindings.Add("Text", List.ListBind, "DebtObjID", True)
        Me.cmbStaffID.DataBindings.Add("Text", List.ListBind, "StaffID", True)
        Me.cmbPaymentID.DataBindings.Add("Text", List.ListBind, "PaymentID", True)
        Me.cmbDebtAcctID.DataBindings.Add("Text", List.ListBind, "DebtAcctID", True)
        Me.cmbVatAcctID.DataBindings.Add("Text", List.ListBind, "VatAcctID", True)
        Me.cmbTaxImpAcctID.DataBindings.Add("Text", List.ListBind, "TaxImpAcctID", True)
        Me.cmbVatImpAcctID.DataBindings.Add("Text", List.ListBind, "VatImpAcctID", True)
        Me.cmbEcsAcctID.DataBindings.Add("Text", List.ListBind, "EcsAcctID", True)
        Me.cmbProjID.DataBindings.Add("Text", List.ListBind, "ProjID", True)
        Me.cmbJobID.DataBindings.Add("Text", List.ListBind, "JobID", True)
        Me.cmbCostID.DataBindings.Add("Text", List.ListBind, "CostID", True)

        Me.chkIsImport.DataBindings.Add("Checked", List.ListBind, "IsImport", True)
        Me.txtInvForm.DataBindings.Add("Text", List.ListBind, "InvForm", True)
        Me.txtInvSeri.DataBindings.Add("Text", List.ListBind, "InvSeri", True)
        Me.txtInvNo.DataBindings.Add("Text", List.ListBind, "InvNo", True)
        Me.cldInvDate.DataBindings.Add("DateTime", List.ListBind, "InvDate", True)
        Me.txtInvName.DataBindings.Add("Text", List.ListBind, "InvName", True)
        Me.txtInvAddr.DataBindings.Add("Text", List.ListBind, "InvAddr", True)
        Me.txtInvCode.DataBindings.Add("Text", List.ListBind, "InvCode", True)
        Me.txtInvBuyer.DataBindings.Add("Text", List.ListBind, "InvBuyer", True)
        Me.txtInvMode.DataBindings.Add("Text", List.ListBind, "InvMode", True)
        Me.txtInvRemark.DataBindings.Add("Text", List.ListBind, "InvRemark", True)

        Me.cmbCusNationID.DataBindings.Add("Text", List.ListBind, "CusNationID", True)
        Me.txtCusNo.DataBindings.Add("Text", List.ListBind, "CusNo", True)
        Me.cldCusDate.DataBindings.Add("DateTime", List.ListBind, "CusDate", True)
        Me.txtCusText.DataBindings.Add("Text", List.ListBind, "CusText", True)
        Me.txtCusItem.DataBindings.Add("Text", List.ListBind, "CusItem", True)
        Me.txtCusTruck.DataBindings.Add("Text", List.ListBind, "CusTruck", True)

        Me.cmbDevTruckID.DataBindings.Add("Text", List.ListBind, "DevTruckID", True)
        Me.txtDevShipper.DataBindings.Add("Text", List.ListBind, "DevShipper", True)
        Me.txtDevReceiver.DataBindings.Add("Text", List.ListBind, "DevReceiver", True)
        Me.txtDevDriver.DataBindings.Add("Text", List.ListBind, "DevDriver", True)
        Me.txtDevAddr.DataBindings.Add("Text", List.ListBind, "DevAddr", True)
        Me.txtDevTel.DataBindings.Add("Text", List.ListBind, "DevTel", True)
        Me.txtDevMobile.DataBindings.Add("Text", List.ListBind, "DevMobile", True)
    End Sub
    ''' <summary>
    ''' Reloads the list with the given WHERE text, then gives the list grid and the action bar the
    ''' same ListBind that the header controls use, so they share one current row.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        Me.dgcList.DataSource = List.ListBind
        Me.JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Passes iStatus as the save mode and takes MRowID, branch and date from the bound controls.
    ''' The current row must therefore be shown before this runs, and ActionBarGet goes last because
    ''' it reads the Info values set above it.
    ''' </summary>
    Private Sub SetActionBar()
        Me.tabList.SelectedTabPage = Me.pageDoc
        With Me.JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = Me.txtMRowID.Text
            .Info.BranchID = Me.cmbBranchID.Text
            .Info.DocumentDate = Me.cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Works out the next document number from the transaction, date, iData, branch and object,
    ''' with a blank bank account. It writes the number into txtDocumentID, then calls ListWrite
    ''' again after that change.
    ''' </summary>
    Private Sub SetAutoID()
        With New AD_clsTransAuto()
            .TransID = MenuAllow.MenuID
            .EntryDate = Me.cldDocumentDate.DateTime
            .iData = Me.cmbiData.Text
            .BranchID = Me.cmbBranchID.Text
            .ObjectID = Me.cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
            Me.txtDocumentID.Text = .NextID
        End With
        Call List.ListWrite()
    End Sub
    ''' <summary>
    ''' Step 1 checks only the core header fields, and any other step runs every check. It returns
    ''' False at the first group that fails.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        ' Clears the error icons left by an earlier check before this one starts.
        JS_Common.JS_ErrorPro.Clear()
        Call List.ListWrite()

        List.iSave = iStatus
        ' Because Or does not short-circuit, every validator in the group runs, so each empty
        ' control can be flagged in a single pass.
        If JS_Funs.JS_ErrorValidate(Me.cldDocumentDate, "") Or JS_Funs.JS_ErrorValidate(Me.cmbObjectID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbOrglID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbBranchID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbiData, "") _
        Then Return False
        If _Step = 1 Then Return True

        ' Moving focus and ending the current edit on both the header and detail tables commits
        ' any value still being edited, so the checks below read it.
        Me.txtMemo2.Focus()
        Me.BindingContext.Item(List.ListData).EndCurrentEdit()
        Me.BindingContext.Item(List.DetailData).EndCurrentEdit()
        If JS_Funs.JS_ErrorValidate(Me.txtMemo1, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cldDebtDate, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbDebtObjID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbStaffID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbPaymentID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbDebtAcctID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbTaxImpAcctID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbVatImpAcctID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbEcsAcctID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbVatAcctID, "") _
        Then Return False


        ' A project is required only when the chosen debt account has IsProj=1, and a job only
        ' when it has IsJob=1.
        If Me.cmbDebtAcctID.GetColumnValue("IsProj") = 1 Then If JS_Funs.JS_ErrorValidate(Me.cmbProjID, "") Then Return False
        If Me.cmbDebtAcctID.GetColumnValue("IsJob") = 1 Then If JS_Funs.JS_ErrorValidate(Me.cmbJobID, "") Then Return False

        ' Rejects the document when the grid has no rows, or when its only row is the blank row
        ' with AssetID "", such as a grid holding just the placeholder from DetailAddRow.
        If Not (Me.dgvDetail.RowCount > 0) OrElse (List.DetailData.Rows.Count = 1 AndAlso List.DetailData.Rows(0).Item("AssetID").Equals("")) Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            Me.JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        ' A blank invoice remark defaults to the AssetName of the first detail row.
        If Me.txtInvRemark.Text.Equals("") Then List.ListSet("InvRemark", List.DetailData.Rows(0).Item("AssetName"))
        ' Grid errors are reset before IsCheckDetail sets new ones.
        Call Me.dgvDetail.ErrorReset()

        If Not IsCheckDetail() Then Return False

        ' A nonzero BaseAmtTax total, for example 150, marks the document as an import. A zero
        ' total leaves the flag as it is and never clears it.
        If Me.dgvDetail.Columns("BaseAmtTax").SummaryItem.SummaryValue <> 0 Then Me.chkIsImport.Checked = True

        ' A number is generated only for auto-numbered transactions in mode 2. In every mode the
        ' number must then be present and must not already exist.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then Call SetAutoID()
        If JS_Funs.JS_ErrorValidate(Me.txtDocumentID, "") Then Return False
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(Me.txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(Me.txtDocumentID, "Số chứng từ bị trùng.")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Loads the saved column layout under the key MenuID &amp; "D", then turns on inline editing,
    ''' adding and deleting rows, and cell multi-select, with sorting off.
    ''' </summary>
    Private Sub GridItem()
        Me.dgcDetail.Dock = DockStyle.Fill
        Call New JS_GridLayout() With {.GridID = MenuAllow.MenuID & "D", .GridView = Me.dgvDetail}.GridLayout()
        With Me.dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim ComboX As JS_ComboX
        ' TryCast yields Nothing when the column editor is not a JS_ComboX.
        ComboX = TryCast(Me.dgvDetail.Columns("VatID").ColumnEdit, JS_ComboX)
        ' The VAT combo lists only rates with IsOutput=0, and the asset combo lists only assets
        ' with a nonblank BranchID3.
        Call New CL_cmbVatList With {.ComboX = ComboX, .Where = " WHERE ((IsLocked=0) AND (IsOutput=0))"}.DataLoad()
        ComboX = TryCast(Me.dgvDetail.Columns("AssetID").ColumnEdit, JS_ComboX)
        Call New FA_cmbAssetList With {.ComboX = ComboX, .Where = " WHERE (F.BranchID3<>'')"}.DataLoad()

    End Sub
    Private Sub DetailLoad()
        ' Does nothing until the form has been shown.
        If Not Me.IsShowed Then Return
        Call List.DetailLoad()
        Me.dgcDetail.DataSource = List.DetailData
    End Sub
    ''' <summary>
    ''' Runs only when iStatus is above 1 and detail data exists. It adds a row when the grid is
    ''' empty, or when focus is on the last row and that row has an AssetID. With 3 rows, focus on
    ''' handle 2 and a filled AssetID, a row is added, while focus on handle 1 adds nothing, so at
    ''' most one blank row ends the grid.
    ''' </summary>
    Private Sub DetailAddRow()
        If Not iStatus > 1 Then Return
        If List.DetailData Is Nothing Then Return
        ' AcceptChanges marks the current rows as unchanged before the totals are refreshed.
        List.DetailData.AcceptChanges()

        Me.dgvDetail.UpdateTotalSummary()
        If Me.dgvDetail.RowCount <= 0 Then
        Else
            If Not (Me.dgvDetail.FocusedRowHandle >= Me.dgvDetail.RowCount - 1) Then Return
            Dim dbRowFocus As DataRow = Me.dgvDetail.GetFocusedDataRow
            If dbRowFocus("AssetID").Equals("") Then Return
        End If

        ' DetailNew appends the row, and the empty With block sets no values on it.
        With List.DetailNew()
        End With

    End Sub
    ''' <summary>
    ''' Accepts the changes, clears each row's old errors, then skips a blank last row because it is
    ''' the placeholder. In other rows it flags a missing AssetID or VatID and a negative CostUnit
    ''' or InvQty, and shows any hidden column it flags.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim blResult As Boolean = True
        With List.DetailData
            .AcceptChanges()
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' Only an empty string counts as blank here, because Equals("") is False for
                ' DBNull. With 2 rows and a blank row 1, row 1 is skipped, and a CostUnit of -5 in
                ' row 0 makes the result False.
                If .Rows(i).Item("AssetID").Equals("") Then If i = .Rows.Count - 1 Then Continue For
                If .Rows(i).Item("AssetID").Equals("") Then .Rows(i).SetColumnError("AssetID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i).Item("VatID").Equals("") Then .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.") : Me.dgvDetail.Columns("VatID").Visible = True
                If .Rows(i).Item("CostUnit") < 0 Then .Rows(i).SetColumnError("CostUnit", "Cấm nhập Đơn giá âm (<0)") : Me.dgvDetail.Columns("CostUnit").Visible = True
                If .Rows(i).Item("InvQty") < 0 Then .Rows(i).SetColumnError("InvQty", "Cấm nhập Số lượng (1) âm (<0).") : Me.dgvDetail.Columns("InvQty").Visible = True
                ' A row with any cell error also gets a row-level message, so the grid marks the
                ' whole row.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then blResult = False
        End With
        Return blResult
    End Function

#End Region

End Class
