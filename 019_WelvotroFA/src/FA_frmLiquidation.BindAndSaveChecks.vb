' Fills the lookup combos and configures the detail grid for a liquidation document, binds the
' header controls to the list's current record, and checks the document before it is saved.
' ComboLoad and GridDetail populate the editors before any data is shown. DataFind loads List and
' gives the same ListBind to the grid and the action bar that DataBind ties every header control
' to, so all of them follow one current record. BefSave writes the controls into List and
' validates the header in two stages. It then checks the detail rows through IsCheckDetail, may
' take an automatic number, and rejects a duplicate document number.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.EV

Partial Class FA_frmLiquidation
    Inherits Libs.JS_Form

#Region "Form Load"
    ''' <summary>
    ''' Each loader object gets a target combo and a WHERE fragment, then DataLoad fills the combo.
    ''' Most filters drop rows with IsLocked set.
    ''' </summary>
    Private Sub ComboLoad()
        ' Only the branch list is limited by the current MenuID with IsAllow on.
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' cmbObjectID and cmbDebtObjID both list customers (IsCustomer=1); cmbStaffID below lists
        ' employees (IsEmployee=1).
        With New CL_cmbObjectList
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0) AND (IsCustomer=1)"
            .DataLoad()
        End With

        With New CL_cmbObjectList
            .Combo = cmbDebtObjID
            .Where = " WHERE (IsLocked=0) AND (IsCustomer=1)"
            .DataLoad()
        End With

        With New CL_cmbObjectList
            .Combo = cmbStaffID
            .Where = " WHERE (IsLocked=0) AND (IsEmployee=1)"
            .DataLoad()
        End With

        ' Both account combos list only accounts with IsParent=0. The debt account takes iAccount
        ' 2 or 3 and the VAT account takes iAccount 4.
        With New CL_cmbAccountList
            .Combo = cmbDebtAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (2,3)))"
            .DataLoad()
        End With

        With New CL_cmbAccountList
            .Combo = cmbVatAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=4))"
            .DataLoad()
        End With

        With New CL_cmbProjectList
            .Combo = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbJobList
            .Combo = cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbPaymentList
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbNationList
            .Combo = cmbCusNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbTruckList
            .Combo = cmbDevTruckID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbForgList
            .Combo = cmbOrglID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' The same system-list loader fills three combos, and FilterID picks which set each one
        ' gets. All three are bound to iData, iApp and iClosed in DataBind.
        With New AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub
#End Region

#Region "DataBinding"
    ''' <summary>
    ''' Every binding uses List.ListBind as its source, so the controls show whichever record the
    ''' grid or action bar has made current. The True argument turns on formatting for each binding.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        ' This uses the DataBindings.Add overload that takes the arguments directly, which gives
        ' the same binding as the New Binding form used on the other lines.
        cmbOrglID.DataBindings.Add("Text", List.ListBind, "OrglID", True)
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        chkIsTransfer.DataBindings.Add(New Binding("Checked", List.ListBind, "IsTransfer", True))
        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        cmbDebtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtObjID", True))
        cmbStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        cmbProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        cmbJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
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
#End Region

#Region "DataFind"
    ''' <summary>
    ''' Loads List with the given WHERE text. It then hands ListBind to the grid and the action bar,
    ''' which share currency with the controls bound in DataBind.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

#Region "Form ActionBar"
    ''' <summary>
    ''' Copies the save status and the header key values from the controls into the action bar's
    ''' Info before ActionBarGet runs. The controls must already hold the current record's values.
    ''' </summary>
    Private Sub SetActionBar()
        ' Tab & ActionBar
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

#Region "Auto ID"
    ''' <summary>
    ''' Asks the transaction numbering object for the next document number, built from menu, entry
    ''' date, iData, branch and object. CByte requires cmbiData.Text to be a whole number from 0 to
    ''' 255.
    ''' </summary>
    Private Sub SetAutoID()
        With New AP.AD_clsTransAuto
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .iData = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
            txtDocumentID.Text = .NextID
        End With

        ' ListWrite runs after txtDocumentID is set, so the generated number is already on the
        ' form when List is written.
        List.ListWrite()
    End Sub
#End Region

#Region "Befor Save"
    ''' <summary>
    ''' Works in two stages. A _Step of 1 checks only the header keys and stops there, and any other
    ''' value runs the full check. JS_ErrorValidate returns True for a failing control, and Or
    ''' evaluates every call, so all empty fields get marked in one pass.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        ' Clears error icons left from an earlier attempt.
        JS_ErrorPro.Clear()

        List.ListWrite()
        List.iSave = iStatus

        ' Master hach toan
        If JS_ErrorValidate(cldDocumentDate, "") Or
            JS_ErrorValidate(cmbObjectID, "") Or
            JS_ErrorValidate(cmbOrglID, "") Or
            JS_ErrorValidate(cmbBranchID, "") Or
            JS_ErrorValidate(cmbiData, "") Then
            Return False
        End If

        If _Step = 1 Then Return True
        ' Moving focus off the active editor lets it commit its value. The two EndCurrentEdit
        ' calls then push pending edits into the master and detail tables before they are checked.
        txtMemo2.Focus()
        BindingContext.Item(List.ListData).EndCurrentEdit()
        BindingContext.Item(List.DetailData).EndCurrentEdit()

        ' Master thu cong
        If JS_ErrorValidate(txtMemo1, "") Or
            JS_ErrorValidate(cldDebtDate, "") Or
            JS_ErrorValidate(cmbDebtObjID, "") Or
            JS_ErrorValidate(cmbStaffID, "") Or
            JS_ErrorValidate(cmbPaymentID, "") Or
            JS_ErrorValidate(cmbDebtAcctID, "") Or
            JS_ErrorValidate(cmbVatAcctID, "") Then
            Return False
        End If

        ' Hoach toan
        If cmbDebtAcctID.GetColumnValue("IsProj") = 1 Then
            If JS_ErrorValidate(cmbProjID, "") Then Return False
        End If
        If cmbDebtAcctID.GetColumnValue("IsJob") = 1 Then
            If JS_ErrorValidate(cmbJobID, "") Then Return False
        End If

#Region "Detail "
        ' The detail counts as empty when the grid has no rows, or when its single row has a blank
        ' AssetID. For example, one row with AssetID "" shows the message and returns False.
        If dgvDetail.RowCount <= 0 OrElse (List.DetailData.Rows.Count = 1 AndAlso List.DetailData.Rows(0).Item("AssetID").Equals("")) Then
            JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        ' A blank invoice remark defaults to the first detail row's AssetName.
        If txtInvRemark.Text.Equals("") Then List.ListSet("InvRemark", List.DetailData.Rows(0)("AssetName"))

        ' Clears the grid's old error marks before IsCheckDetail sets new ones.
        dgvDetail.ErrorReset()
        If Not IsCheckDetail() Then Return False

        ' Auto Increase
        If List.Trans.IsAuto AndAlso iStatus = 2 Then SetAutoID()

        ' Check Exists ID
        If JS_ErrorValidate(txtDocumentID, "") Then Return False
        ' A number that already exists gets an error icon placed left of txtDocumentID, and the
        ' save is refused.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
            Return False
        End If

#End Region

        Return True
    End Function
#End Region

#Region "Grid Detail Layout"
    ''' <summary>
    ''' Applies the saved column layout stored under the menu ID plus "D". It turns on in-place
    ''' editing, adding and deleting rows and cell multi-select, and turns off sorting, so rows stay
    ''' in entry order for DetailAddRow's last-row test.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' Column editors are taken with TryCast, so a column whose editor is not a JS_ComboX
        ' passes Nothing to the loader. Assets are limited to those with a non-empty BranchID3.
        With New FA_cmbAssetList
            .ComboX = TryCast(dgvDetail.Columns("AssetID").ColumnEdit, JS_ComboX)
            .Where = " WHERE (F.BranchID3<>'')"
            .DataLoad()
        End With

        With New CL_cmbVatList
            .ComboX = TryCast(dgvDetail.Columns("VatID").ColumnEdit, JS_ComboX)
            ' VAT codes are limited to unlocked ones with IsOutput=1.
            .Where = " WHERE ((IsLocked=0) AND (IsOutput=1))"
            .DataLoad()
        End With

        With New CL_cmbAccountList
            .ComboX = TryCast(dgvDetail.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=7))"
            .DataLoad()
        End With

        With New CL_cmbAccountList
            .ComboX = TryCast(dgvDetail.Columns("SaleAcctID").ColumnEdit, JS_ComboX)
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=6))"
            .DataLoad()
        End With

        With New CL_cmbProjectList
            .ComboX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_ComboX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
#End Region

#Region "DetailLoad"
    ''' <summary>
    ''' Does nothing until the form has been shown. After that it reloads the detail rows and
    ''' rebinds the grid to the new DetailData.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
#End Region

#Region "DetailNew"
    ''' <summary>
    ''' Runs only in statuses above 1 with a detail table present. AcceptChanges marks every detail
    ''' row unchanged before the grid totals are refreshed.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= 1 OrElse List.DetailData Is Nothing Then Exit Sub
        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary()

        ' A new row is reached when the grid is empty, or when the focused row is the last one and
        ' has an AssetID. Focus on an earlier row, or a last row with a blank AssetID, exits, so
        ' blank rows do not pile up.
        If dgvDetail.RowCount <= 0 Then
            ' Skip
        ElseIf dgvDetail.FocusedRowHandle < dgvDetail.RowCount - 1 Then
            Exit Sub
        ElseIf CBool(JS_IsNull(dgvDetail.GetRowCellValue(dgvDetail.FocusedRowHandle, "AssetID").Equals(""), "")) Then
            Exit Sub
        End If

        ' List.DetailNew is evaluated only on the paths that fall through the checks above.
        With List.DetailNew
        End With
    End Sub
#End Region

#Region "Check Detail truoc khi Save"
    ''' <summary>
    ''' Checks each detail row and returns False if any row gets an error. A blank AssetID is
    ''' allowed only on the final row, which is skipped as the empty entry row. For example, with
    ''' three rows where index 2 has a blank AssetID, only rows 0 and 1 are checked.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _Success As Boolean = True
        Dim i As Integer

        List.DetailData.AcceptChanges()
        With List.DetailData
            For i = 0 To .Rows.Count - 1

                ' Old errors are cleared per row, so fixed cells stop showing errors on the next
                ' check.
                .Rows(i).ClearErrors()
                If .Rows(i)("AssetID").Equals("") AndAlso i = .Rows.Count - 1 Then Continue For

                ' Each failing column is also made visible, so an error stays in view even when
                ' the saved layout hid that column.
                If .Rows(i)("AssetID").Equals("") Then .Rows(i).SetColumnError("AssetID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("VatID").Equals("") Then
                    .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("VatID").Visible = True
                End If

                If .Rows(i)("SellUnit") < 0 Then
                    .Rows(i).SetColumnError("SellUnit", "Cấm nhập Đơn giá âm (<0)")
                    dgvDetail.Columns("SellUnit").Visible = True
                End If

                If .Rows(i)("InvQty") < 0 Then
                    .Rows(i).SetColumnError("InvQty", "Cấm nhập Số lượng (1) âm (<0).")
                    dgvDetail.Columns("InvQty").Visible = True
                End If

                If .Rows(i)("OffAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("OffAcctID").Visible = True
                End If

                If .Rows(i)("SaleAcctID").Equals("") Then
                    .Rows(i).SetColumnError("SaleAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("SaleAcctID").Visible = True
                End If

                ' The row-level message makes the grid flag the whole row whenever any of its
                ' cells has an error.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            ' The table reports HasErrors if any row holds a row or column error set above.
            If .HasErrors Then _Success = False
        End With

        Return _Success
    End Function
#End Region

End Class
