' Handles the header and detail lines of a cash or bank receipt or payment voucher: binding,
' captions, row filling and checks before saving. DataFind loads the voucher list and gives the
' same List.ListBind to the list grid and action bar, so selecting a list row moves every header
' control bound in DataBind. DetailLoad fills the detail and VAT grids from List.DetailData.
' Detail edits go through AutoCellFill, which appends rows through DetailAddRow and AddRow and
' balances an empty row against the other rows. BefSave then checks the header, the detail rows
' and the document number. List.IsLoading and Calc.IsCalculating are shared flags that stop
' filling during a load and stop nested calculation.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AD.AD_Filter
Imports Welvotro.AP.Func
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Controls
Imports Welvotro.Libs.JS_Common
Imports Welvotro.AP
Imports Welvotro.AP.AP_Shared
Imports Welvotro.AD
Imports Welvotro.AD.AD_Setup
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.FR.FR_Shared
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.Libs.JS_Funs

Partial Public Class CB_frmVoucher
    Inherits Libs.JS_Form


#Region "Method"
    ''' <summary>
    ''' Binds each header control to a column of List.ListBind with formatting enabled, using Value
    ''' for the numeric editors and DateTime for the date. Every control follows the current
    ''' position of that one source. Adding a second binding to the same control property throws, so
    ''' this runs only once per form.
    ''' </summary>
    Private Sub DataBind()
        Me.txtMRowID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "MRowID", True))
        Me.txtDocumentID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DocumentID", True))
        Me.cldDocumentDate.DataBindings.Add(New System.Windows.Forms.Binding("DateTime", List.ListBind, "DocumentDate", True))
        Me.cmbBranchID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BranchID", True))
        Me.cmbCashAcctID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "CashAcctID", True))
        Me.cmbBankAcnoID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BankAcnoID", True))
        Me.cmbPRTypeID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "PRTypeID", True))
        Me.cmbProjID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ProjID", True))
        Me.cmbObjectID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ObjectID", True))
        Me.txtMemo1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Memo1", True))
        Me.txtMemo2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Memo2", True))
        Me.txtPayer.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Payer", True))
        Me.txtDocAttach.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DocAttach", True))
        Me.txtDocBank.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DocBank", True))
        Me.txtDebtList.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DebtList", True))
        Me.txtInvNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "InvNo", True))
        Me.txtBankNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BankNo", True))
        Me.txtBankName.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BankName", True))
        Me.nudOrglAmt.DataBindings.Add(New Binding("Value", List.ListBind, "OrglAmt", True))
        Me.nudBaseAmt.DataBindings.Add(New Binding("Value", List.ListBind, "BaseAmt", True))
        Me.cmbOrglID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "OrglID", True))
        Me.nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        Me.cmbiData.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iData", True))
        Me.cmbiApp.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iApp", True))
        Me.cmbiClosed.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iClosed", True))
        Me.txtSysID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "SysID", True))

    End Sub

    ''' <summary>
    ''' Loads the list using the given WHERE filter. It then points the list grid and the action bar
    ''' at the same binding source. Columns are fitted after the load so their widths match the new
    ''' content.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        Me.dgcList.DataSource = List.ListBind
        Me.JS_ActionBar1.DataSource = List.ListBind
        Me.dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Before ActionBarGet, passes the save status, the menu ID as transaction ID, and the current
    ''' record's row ID, branch and date to the action bar. These values are read from the bound
    ''' controls, so they reflect whichever record is current when this is called.
    ''' </summary>
    Private Sub SetActionBar()
        Me.tabList.SelectedTabPage = Me.pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = Me.iStatus
            .Info.Trans.TransID = Me.MenuAllow.MenuID
            .Info.MRowID = Me.txtMRowID.Text
            .Info.BranchID = Me.cmbBranchID.Text
            .Info.DocumentDate = Me.cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Gets the next document number from the transaction, date, data type, branch, bank account
    ''' and object. It puts the number in the bound text box, then calls ListWrite so the current
    ''' list row receives it too.
    ''' </summary>
    Private Sub SetAutoID()
        Dim TransAuto As New AD_clsTransAuto
        With TransAuto
            .TransID = Me.MenuAllow.MenuID
            .EntryDate = Me.cldDocumentDate.DateTime
            .iData = Me.cmbiData.Text
            .BranchID = Me.cmbBranchID.Text
            .BankAcnoID = Me.cmbBankAcnoID.Text
            .ObjectID = Me.cmbObjectID.Text
            .GetNextID()
        End With

        Me.txtDocumentID.Text = TransAuto.NextID
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' Sets the form ID, title and labels for the transaction type. Bank debit notes (BP) reuse
    ''' form ID CP and bank credit notes (BR) reuse CR, so they share the cash forms' ID and differ
    ''' only in captions. Any other TransID leaves all captions unchanged.
    ''' </summary>
    Private Sub LabelLang()
        Select Case List.Trans.TransID
            Case "CP"
                Me.FormID = "CP"
                Me.Text = "Phiếu chi (tiền mặt)"
                Me.grbList.Text = "PHIẾU CHI (TIỀN MẶT)"

                Me.lblObject.Text = "Đơn vị nhận tiền:"
                Me.lblPayee.Text = "Người nhận tiền:"
                Me.lblPRType.Text = "Lý do chi:"
                Me.lblRequire.Text = "Đề xuất chi:"
            Case "CR"
                Me.FormID = "CR"
                Me.Text = "Phiếu thu (tiền mặt)"
                Me.grbList.Text = "PHIẾU THU (TIỀN MẶT)"

                Me.lblObject.Text = "Đơn vị trả tiền:"
                Me.lblPayee.Text = "Người nộp tiền:"
                Me.lblPRType.Text = "Lý do thu:"
                Me.lblRequire.Text = "Đề nghị thu:"
            Case "BP"
                Me.FormID = "CP"
                Me.Text = "Báo nợ ngân hàng"
                Me.grbList.Text = "BÁO NỢ NGÂN HÀNG"

                Me.lblObject.Text = "Đơn vị nhận tiền:"
                Me.lblPayee.Text = "Người nhận tiền:"
                Me.lblPRType.Text = "Lý do chi:"
                Me.lblRequire.Text = "Đề xuất chi:"
            Case "BR"
                Me.FormID = "CR"
                Me.Text = "Báo có ngân hàng"
                Me.grbList.Text = "BÁO CÓ NGÂN HÀNG"

                Me.lblObject.Text = "Đơn vị trả tiền:"
                Me.lblPayee.Text = "Người nộp tiền:"
                Me.lblPRType.Text = "Lý do thu:"
                Me.lblRequire.Text = "Đề nghị thu:"
        End Select
    End Sub

    ''' <summary>
    ''' With _Step = 1, only the four header fields are checked. Any other value runs the full
    ''' chain, and the first failure jumps to SaveExit, which shows the error panel and returns
    ''' False. For example, a step-2 save with no detail rows stops at the row count check. It never
    ''' reaches numbering or the duplicate check.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()

        Dim Rtn As Boolean = False
        ' Writes the control values into the list before any field is validated.
        List.ListWrite()

        List.iSave = Me.iStatus
        Me.JS_ActionBar1.MsgClear()
        ' The checks are joined with Or rather than OrElse, so every JS_ErrorValidate call runs
        ' and all empty fields are flagged at once.
        If JS_ErrorValidate(Me.cmbBranchID, "") Or JS_ErrorValidate(Me.cmbCashAcctID, "") Or JS_ErrorValidate(Me.cmbObjectID, "") Or JS_ErrorValidate(Me.cmbiData, "") Then
            GoTo SaveExit
        End If

        If _Step = 1 Then

        Else
            ' Focus moves off the grid, then pending edits on both the list and detail sources are
            ' ended. This makes the checks below see the values just typed.
            Me.txtMemo2.Focus()
            Me.BindingContext(List.ListData).EndCurrentEdit()
            Me.BindingContext(List.DetailData).EndCurrentEdit()
            If JS_ErrorValidate(Me.cmbPRTypeID, "") Or JS_ErrorValidate(Me.nudBaseAmt, "") Or JS_ErrorValidate(Me.txtMemo1, "") Then
                GoTo SaveExit
            End If

            ' When the setup locks accounts by branch, the selected cash account's BranchID column
            ' must equal the header branch.
            If SetupCL.IsLockedAB AndAlso Not Me.cmbCashAcctID.GetColumnValue("BranchID").Equals(Me.cmbBranchID.Text) Then
                JS_ErrorPro.SetError(Me.cmbCashAcctID, "Tài khoản tiền này không được sử dụng cho Phiếu của đơn vị: " + Me.cmbBranchID.Text)
                GoTo SaveExit
            End If

            ' An empty detail is reported through the action bar message rather than the error
            ' provider.
            If Not Me.dgvDetail.RowCount > 0 Then
                With JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                    .Msg2 = "Please input detail"
                End With

                Me.JS_ActionBar1.Msg = JS_Msg
                GoTo SaveExit
            End If
            If Not IsCheckDetail() Then
                GoTo SaveExit
            End If
            If Not IsBalance() Then
                GoTo SaveExit
            End If

            If Not IsCash() Then
                GoTo SaveExit
            End If

            If Not IsInstatBal() Then
                GoTo SaveExit
            End If

            ' Automatic numbering runs only for auto-numbered transactions with iStatus 2, and
            ' only after every content check has passed.
            If List.Trans.IsAuto AndAlso Me.iStatus = 2 Then
                SetAutoID()
            End If

            If JS_ErrorValidate(Me.txtDocumentID, "") Then
                GoTo SaveExit
            End If

            ' The duplicate check comes after numbering, so both typed and generated numbers are
            ' tested.
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(Me.txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(Me.txtDocumentID, "Số chứng từ bị trùng.")
                GoTo SaveExit
            End If
        End If

        Rtn = True
SaveExit:
        If Not Rtn Then
            AP_ShowAlertPanel("ErrorSave")
        End If
        Return Rtn
    End Function

    ''' <summary>
    ''' Applies the stored CPD layout to the detail grid. It enables in-place editing with row
    ''' adding, row deleting and cell multi-select. It then loads each lookup column's combo with
    ''' its own filtered list.
    ''' </summary>
    Private Sub GridDetail()
        With New JS_GridLayout
            .GridID = "CPD"
            .GridView = Me.dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            ' Sorting is disabled so grid row order stays the same as DetailData row order.
            ' DetailAddRow compares the focused handle with RowCount - 1, AddRow reads
            ' Rows(Count - 2) as the previous line, and AutoCellFill reads the row above the focused one.
            .OptionsCustomization.AllowSort = False
        End With

        ' TryCast yields Nothing when the column's editor is not a JS_ComboX.
        Dim AccountID As Libs.JS_ComboX = TryCast(Me.dgvDetail.Columns("AccountID").ColumnEdit, Libs.JS_ComboX)
        With New CL_cmbAccountList
            .ComboX = AccountID
            ' Only unlocked, non-parent accounts whose iAccount is not 0 or 5 are offered.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount NOT IN (0,5)))"
            .DataLoad()
        End With

        Dim DebtObjID As Libs.JS_ComboX = TryCast(Me.dgvDetail.Columns("DebtObjID").ColumnEdit, Libs.JS_ComboX)
        With New CL_cmbObjectList
            .ComboX = DebtObjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim CFID As Libs.JS_ComboX = TryCast(Me.dgvDetail.Columns("CFID").ColumnEdit, Libs.JS_ComboX)

        With New CL_cmbFReportCF
            .ComboX = CFID
            .LangID = Welvotro.Libs.JS_Common.JS_LangID
            .DataLoad()
        End With
        Dim ProjID As Libs.JS_ComboX = TryCast(Me.dgvDetail.Columns("ProjID").ColumnEdit, Libs.JS_ComboX)
        With New CL_cmbProjectList
            .ComboX = ProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim JobID As Libs.JS_ComboX = TryCast(Me.dgvDetail.Columns("JobID").ColumnEdit, Libs.JS_ComboX)
        With New CL_cmbJobList
            .ComboX = JobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim CostID As Libs.JS_ComboX = TryCast(Me.dgvDetail.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        With New CL_cmbCostList
            .ComboX = CostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With



        Dim VatID As Libs.JS_ComboX = TryCast(Me.dgvDetail.Columns("VatID").ColumnEdit, Libs.JS_ComboX)
        With New CL_cmbVatList
            .ComboX = VatID
            ' The clause opens two parentheses and each branch closes them. With IsMergeVat the
            ' result is " WHERE ((IsLocked=0)  AND (IsAftVat=0) AND (VatPer=0))", so only
            ' zero-rate VAT codes are listed.
            .Where = " WHERE ((IsLocked=0)  AND (IsAftVat=0)"
            If JS_Common.SetupAP.IsMergeVat Then
                .Where = .Where + " AND (VatPer=0))"
            Else
                .Where = .Where + ")"
            End If
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown. IsLoading stays True while the grids are filled,
    ''' so AutoCellFill returns early during the load. The detail and VAT grids share one DataTable.
    ''' </summary>
    Private Sub DetailLoad(ByVal _IsTemp As Boolean)
        If Not Me.IsShowed Then Return
        List.IsLoading = True
        List.DetailLoad(_IsTemp)
        Me.dgcDetail.DataSource = List.DetailData
        Me.dgcVat.DataSource = List.DetailData
        List.IsLoading = False
    End Sub

    ''' <summary>
    ''' Works only in edit states (iStatus above 1). An empty grid gets the cash line plus an empty
    ''' line through AddRow(True). Otherwise a new line is added only when the last row is focused
    ''' and has both an account and an amount. A last row with Debit 500 and an account gets a new
    ''' line. A row with Debit 0 and Credit 0 gets none.
    ''' </summary>
    Private Sub DetailAddRow()
        If Not Me.iStatus > 1 Then Return
        List.DetailData.AcceptChanges()
        Me.dgvDetail.UpdateTotalSummary()
        If Not Me.dgvDetail.RowCount > 0 Then
            Me.AddRow(True)
        Else
            Dim CurrentRow As Integer = Me.dgvDetail.FocusedRowHandle
            If CurrentRow < Me.dgvDetail.RowCount - 1 Then
                Return
            End If

            Dim Account As String = CStr(Me.dgvDetail.GetRowCellValue(CurrentRow, "AccountID"))
            Dim Debit As Decimal = CDec(Me.dgvDetail.GetRowCellValue(CurrentRow, "Debit"))
            Dim Credit As Decimal = CDec(Me.dgvDetail.GetRowCellValue(CurrentRow, "Credit"))
            If Debit = 0 AndAlso Credit = 0 Then Return
            If Account.Equals("") Then Return
            Me.AddRow(False)
        End If
    End Sub

    ''' <summary>
    ''' Creates a detail row with defaults from the header: debt object, project, invoice name,
    ''' address, tax code and series from the object combo, the memo, a fixed invoice mode and the
    ''' voucher date.
    ''' </summary>
    Private Sub AddRow(ByVal IsFirstRow As Boolean)
        Dim Row As DataRow = List.DetailAdd()
        With Row
            .Item("DebtObjID") = Me.cmbObjectID.Text
            .Item("DebtObjName") = Me.txtObjectName.Text
            .Item("ProjID") = Me.cmbProjID.Text
            .Item("InvName") = Me.cmbObjectID.GetColumnValue("ObjectName1")
            .Item("InvAddr") = Me.cmbObjectID.GetColumnValue("Address1")
            .Item("InvCode") = Me.cmbObjectID.GetColumnValue("TaxCode")
            .Item("InvSeri") = Me.cmbObjectID.GetColumnValue("InvSeri")
            .Item("InvRemark") = Me.txtMemo1.Text

            .Item("InvMode") = "CK/TM"
            .Item("InvDate") = Me.cldDocumentDate.DateTime

            ' The first row is the cash line: cash account, header currency, rate and amount, and
            ' iAccount 1. Payments (CP, BP) put the header amount in Credit and receipts in Debit.
            ' A CP of 1,000,000 gives Credit 1,000,000, and the recursive call then appends the
            ' empty counterpart line.
            If IsFirstRow Then
                .Item("CFID") = JS_IsNull(Me.cmbPRTypeID.GetColumnValue("CFID"), "")
                .Item("AccountID") = Me.cmbCashAcctID.Text

                .Item("OrglID") = Me.cmbOrglID.Text
                .Item("OrglRate") = Me.nudOrglRate.Value
                .Item("OrglAmt") = Me.nudOrglAmt.Value

                .Item("iAccount") = 1

                If {"CP", "BP"}.Contains(List.Trans.TransID) Then
                    .Item("Debit") = 0
                    .Item("Credit") = Me.nudBaseAmt.Value
                Else
                    .Item("Debit") = Me.nudBaseAmt.Value
                    .Item("Credit") = 0
                End If

                Me.AddRow(False)
            End If
            ' The new row takes OffsetID from the row before the last one. In the first-row case
            ' this runs after the recursive call, so Rows(Count - 2) is then the cash row itself.
            If List.DetailData.Rows.Count > 1 Then
                Dim PreRow As DataRow = List.DetailData.Rows(List.DetailData.Rows.Count - 2)
                .Item("OffsetID") = PreRow.Item("OffsetID")

            End If
        End With
    End Sub

    ''' <summary>
    ''' Skipped outside edit states and during loading. It first makes sure an empty trailing line
    ''' exists. It then fills the focused row only when that row lacks an account or has no amount.
    ''' </summary>
    Private Sub AutoCellFill()
        If Not Me.iStatus > 1 Then Return
        If List.IsLoading Then Return
        Me.DetailAddRow()

        Dim Row As DataRow = Me.dgvDetail.GetDataRow(Me.dgvDetail.FocusedRowHandle)
        If Row Is Nothing Then Return
        Dim Debit As Decimal = CDec(Row.Item("Debit"))
        Dim Credit As Decimal = CDec(Row.Item("Credit"))

        ' AndAlso binds tighter than OrElse: the test is (no debit and no credit) or an empty
        ' account.
        If Debit = 0 AndAlso Credit = 0 OrElse Row.Item("AccountID").Equals("") Then
            ' If the row above has a VAT code, this row becomes its VAT line. It gets the VAT
            ' account and BaseAmtVat on the same side as the row above. For example, Debit
            ' 1,000,000 with BaseAmtVat 100,000 above gives Debit 100,000 here. Another empty line
            ' is then added.
            If Me.dgvDetail.FocusedRowHandle > 0 Then
                Dim PreRow As DataRow = Me.dgvDetail.GetDataRow(Me.dgvDetail.FocusedRowHandle - 1)
                If Not PreRow.Item("VatID").Equals("") Then
                    Row.Item("AccountID") = PreRow.Item("VatAcctID")
                    If PreRow.Item("Debit") > 0 Then
                        Row.Item("Debit") = PreRow.Item("BaseAmtVat")
                    Else
                        Row.Item("Credit") = PreRow.Item("BaseAmtVat")
                    End If
                    Me.DetailAddRow()
                    Return
                End If
            End If

            ' Summaries are refreshed first so they include the latest edits. Subtracting the
            ' row's own Debit and Credit leaves the totals of the other rows.
            Me.dgvDetail.UpdateTotalSummary()
            Debit = CType(Me.dgvDetail.Columns("Debit").SummaryItem.SummaryValue, Decimal) - CDec(Row.Item("Debit"))
            Credit = CType(Me.dgvDetail.Columns("Credit").SummaryItem.SummaryValue, Decimal) - CDec(Row.Item("Credit"))
            ' This puts the gap between the other rows' column totals on the opposite side. With totals of
            ' Debit 1,000,000 and Credit 0, the row becomes Credit 1,000,000. When the totals
            ' are equal, the row is left unchanged.
            If (Debit > Credit) Then
                Row.Item("Debit") = 0
                Row.Item("Credit") = Debit - Credit
            ElseIf (Debit < Credit) Then
                Row.Item("Debit") = Credit - Debit
                Row.Item("Credit") = 0
            End If

            ' If a calculation is already in progress, the row keeps the balanced amounts without
            ' CalcAmt. Otherwise the flag is held set for the duration of the call.
            With Calc
                If .IsCalculating Then Return
                .IsCalculating = True

                .CalcAmt(Row, "Debit")

                .IsCalculating = False
            End With
        End If
    End Sub

#End Region

#Region "Function"
    ''' <summary>
    ''' Clears old errors, then marks column errors on every row and a row error on any row with
    ''' problems. Returns False when any row is marked, and the grid shows the marks. Rules:
    ''' OffsetID and AccountID are required. Lines on the cash account must use the header currency.
    ''' Exactly one of Debit or Credit must be nonzero. A rate above 1 needs a nonzero foreign
    ''' amount.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Rtn As Boolean = True

        Me.dgvDetail.UpdateSummary()
        Me.dgvDetail.ErrorReset()

        List.DetailData.AcceptChanges()
        With List.DetailData
            For RowCurrent As Integer = 0 To .Rows.Count - 1
                .Rows(RowCurrent).ClearErrors()

                '--- Validate_String ---
                If .Rows(RowCurrent).Item("AccountID").Equals("") AndAlso RowCurrent = .Rows.Count - 1 Then
                    If .Rows(RowCurrent).Item("Debit") = 0 AndAlso .Rows(RowCurrent).Item("Credit") = 0 Then Continue For
                End If
                If .Rows(RowCurrent).Item("OffsetID").Equals("") Then
                    .Rows(RowCurrent).SetColumnError("OffsetID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(RowCurrent).Item("AccountID").Equals("") Then
                    .Rows(RowCurrent).SetColumnError("AccountID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(RowCurrent).Item("AccountID").Equals(Me.cmbCashAcctID.Text) Then
                    If Not .Rows(RowCurrent).Item("OrglID").Equals(Me.cmbOrglID.Text) Then
                        .Rows(RowCurrent).SetColumnError("OrglID", "Ô (Cell) này phải là: " + Me.cmbOrglID.Text)
                    End If
                End If

                If .Rows(RowCurrent).Item("Debit") <> 0 AndAlso .Rows(RowCurrent).Item("Credit") <> 0 Then
                    .Rows(RowCurrent).SetColumnError("Debit", "Anh/Chị chỉ được nhập Bên Nợ hoặc Bên Có.")
                    .Rows(RowCurrent).SetColumnError("Credit", "Anh/Chị chỉ được nhập Bên Nợ hoặc Bên Có.")
                End If

                If .Rows(RowCurrent).Item("Debit") = 0 AndAlso .Rows(RowCurrent).Item("Credit") = 0 Then
                    .Rows(RowCurrent).SetColumnError("Debit", "Anh/Chị phải nhập Bên Nợ hoặc Bên Có.")
                    .Rows(RowCurrent).SetColumnError("Credit", "Anh/Chị phải nhập Bên Nợ hoặc Bên Có.")
                End If

                If .Rows(RowCurrent).Item("OrglRate") > 1 AndAlso .Rows(RowCurrent).Item("OrglAmt") = 0 Then
                    .Rows(RowCurrent).SetColumnError("OrglAmt", "Anh/Chị chị phải nhập số tiền Ngoại tệ.")
                End If

                If .Rows(RowCurrent).HasErrors Then .Rows(RowCurrent).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' The table reports errors if any of its rows carries a row or column error.
            If .HasErrors Then Rtn = False
        End With

        Return Rtn
    End Function
#End Region

End Class
