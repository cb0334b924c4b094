' Builds and posts an exchange-rate difference voucher for one foreign-currency cash or bank
' account. On load it prepares lookups, binds the header controls to an empty voucher header, and
' starts a new header row. The Add action checks the header, then runs a stored procedure that
' fills the detail grid and picks the transaction type from the result. The Save action runs the
' full validation, then saves the detail, the entry rows and the header in that order under one
' session ID. The Trans object is shared by numbering, calculation, the action bar and saving, so
' its TransID at save time is the one EvaCalc last set.
Option Compare Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Imports Welvotro.AD

''' <summary>
''' With Option Compare Text, the `=` comparisons and Select Case on strings here ignore case,
''' including the column-name and account-prefix cases; `.Equals` calls are still case-sensitive.
''' </summary>
Public Class CB_frmEvaluate
    Inherits JS_Form
    ''' <summary>
    ''' Holds the voucher header (ListBind/ListData) and its detail table (DetailData); every header
    ''' control is bound to it and every step reads from or writes to it.
    ''' </summary>
    Private Property List As New CB_clsVoucher
    ''' <summary>
    ''' Used only on save, after the detail is saved and before the header, and it reuses List's
    ''' SessionID so both writes share one session.
    ''' </summary>
    Private Property Dev As New GA_clsEntryDev
    ''' <summary>
    ''' Loaded as "BP" on form load; EvaCalc may switch it to CR, CP, BR or BP before numbering and
    ''' saving.
    ''' </summary>
    Private Property Trans As New JS_clsTrans
#Region " JS_ DataBinding and Load Default Value "
    ''' <summary>
    ''' The `True` argument turns on formatting, so bound values are converted between the column
    ''' type and the control's property type.
    ''' </summary>
    Private Sub DataBind()
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbCashAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "CashAcctID", True))
        cmbPRTypeID.DataBindings.Add(New Binding("Text", List.ListBind, "PRTypeID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
    End Sub
    ''' <summary>
    ''' Each loader fills its combo once and is then dropped. The cash-account filter admits only
    ''' unlocked accounts whose currency is not VND and whose ID starts with 11, so only
    ''' foreign-currency cash and bank accounts can be chosen.
    ''' </summary>
    Private Sub ComboLoad()
        Dim BranchList = New AD_cmbBranchList() With {.MenuID = MenuAllow.MenuID, .Combo = cmbBranchID, .IsAllow = True, .iMRP = 1, .Where = " WHERE (IsLocked=0)"} : BranchList.DataLoad() : BranchList = Nothing
        Dim OrglList = New CL_cmbForgList() With {.Combo = cmbOrglID, .Where = " WHERE (IsLocked=0)"} : OrglList.DataLoad() : OrglList = Nothing
        Dim CashList = New CL_cmbCashList() With {.Combo = cmbCashAcctID, .TransID = MenuAllow.MenuID, .IsAllow = True, .Where = "(IsLocked=0) AND (OrglID<>'VND')"}
        CashList.Where = CashList.Where & " AND (AccountID LIKE '11%')"
        CashList.DataGet() : CashList = Nothing
        Dim iDataList = New AP_cmbSystemList() With {.Combo = cmbiData, .FilterID = "iData"} : iDataList.DataLoad() : iDataList = Nothing
        Dim PRTypeList = New CL_cmbPRTypeList() With {.Combo = cmbPRTypeID, .Where = " WHERE (IsLocked=0) AND (CFID='60')"} : PRTypeList.DataLoad() : PRTypeList = Nothing
    End Sub
#End Region
#Region " JS_ ListView "
    ''' <summary>
    ''' The next ID depends on transaction type, document date, data set, branch and the cash
    ''' account's bank account number, so it must run after EvaCalc has fixed TransID. The result
    ''' goes both to the textbox and into the bound row.
    ''' </summary>
    Private Sub SetAutoID()
        Dim Obj = New AD_clsTransAuto()
        With Obj
            .TransID = Trans.TransID : .EntryDate = cldDocumentDate.DateTime : .iData = CByte(cmbiData.Text) : .BranchID = cmbBranchID.Text : .ObjectID = ""
            .BankAcnoID = CStr(cmbCashAcctID.GetColumnValue("BankAcNoID")) : .GetNextID()
        End With
        txtDocumentID.Text = Obj.NextID : List.ListSet("DocumentID", Obj.NextID) : Obj = Nothing
    End Sub
    ''' <summary>
    ''' _Step = 1 checks only the required header fields (used by Add); any other value adds the
    ''' detail checks, numbering and duplicate check (used by Save). The result starts False and
    ''' becomes True only on a fully passing path, so every error branch ends in the ErrorSave
    ''' alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear() : List.ListWrite() : JS_ActionBar1.MsgClear() : BefSave = False
        If JS_ErrorValidate(cmbBranchID, "") = True Or JS_ErrorValidate(cmbCashAcctID, "") = True Or JS_ErrorValidate(txtMemo1, "") = True Or JS_ErrorValidate(cmbiData, "") = True Or JS_ErrorValidate(cmbPRTypeID, "") = True Then
            BefSave = False
        ElseIf _Step = 1 Then
            BefSave = True
        Else
            ' Focusing another control and ending both current edits pushes pending typed values
            ' into the tables before they are checked.
            Dim BindingM As CurrencyManager = BindingContext(List.ListData) : Dim BindingD As CurrencyManager = BindingContext(List.DetailData)
            txtMemo2.Focus() : BindingM.EndCurrentEdit() : BindingD.EndCurrentEdit()
            ' When branch locking is on, the cash account's own branch must equal the chosen
            ' branch.
            If AP_Shared.SetupCL.IsLockedAB = True AndAlso cmbCashAcctID.GetColumnValue("BranchID").Equals(cmbBranchID.Text) = False Then
                JS_ErrorPro.SetError(cmbCashAcctID, "Tài khoản tiền này không được sử dụng cho Phiếu của đơn vị: " & cmbBranchID.Text)
            ElseIf Not (dgvDetail.RowCount > 0) Then
                With JS_Common.JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ." : .Msg2 = "Please input detail"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
            ElseIf IsBalance() = True AndAlso IsCheckDetail() = True Then
                ' The number is generated only after every other check has passed.
                If Trans.IsAuto = True Then SetAutoID()
                If JS_ErrorValidate(txtDocumentID, "") = True Then
                    BefSave = False
                ElseIf List.ListExists() = True Then
                    JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft) : JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                Else
                    BefSave = True
                End If
            End If
        End If
        If BefSave = False Then Welvotro.AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function
    ''' <summary>
    ''' The result starts True and stays True unless a check fails. It first compares the grid's
    ''' Debit and Credit column totals, then checks each OffsetID group of non-zero rows on its own.
    ''' </summary>
    Private Function IsBalance() As Boolean
        IsBalance = True
        Dim _SumD As Decimal = dgvDetail.Columns("Debit").SummaryItem.SummaryValue
        Dim _SumC As Decimal = dgvDetail.Columns("Credit").SummaryItem.SummaryValue
        If _SumD <> _SumC Then
            With JS_Common.JS_Msg
                .Msg1 = "Chứng từ Không Cân (Tổng Nợ <> Tổng Có)" : .Msg2 = "Total Debit must equals Total Credit"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg : IsBalance = False
        End If
        If IsBalance = False Then Exit Function
        Dim Q = From row In List.DetailData
                Let OffsetID = row.Field(Of String)("OffsetID"), Debit = row.Field(Of Decimal)("Debit"), Credit = row.Field(Of Decimal)("Credit")
                Where Debit <> 0 OrElse Credit <> 0
                Group Debit, Credit By OffsetID Into Debit = Sum(Debit), Credit = Sum(Credit)
        ' For each OffsetID, Qr sums the debit rows and Qc the credit rows, counting how many of
        ' each there are.
        For i = 0 To Q.Count - 1
            Dim _OffsetID As String = Q(i).OffsetID
            Dim Qr = From row In List.DetailData
                     Let OffsetID = row.Field(Of String)("OffsetID"), Debit = row.Field(Of Decimal)("Debit"), Credit = row.Field(Of Decimal)("Credit")
                     Where Debit <> 0 AndAlso OffsetID.Equals(_OffsetID)
                     Group Debit, Credit By OffsetID Into iCount = Count(), Debit = Sum(Debit), Credit = Sum(Credit)
            Dim Qc = From row In List.DetailData
                     Let OffsetID = row.Field(Of String)("OffsetID"), Debit = row.Field(Of Decimal)("Debit"), Credit = row.Field(Of Decimal)("Credit")
                     Where Credit <> 0 AndAlso OffsetID.Equals(_OffsetID)
                     Group Debit, Credit By OffsetID Into iCount = Count(), Debit = Sum(Debit), Credit = Sum(Credit)
            Dim _ND As Decimal = 0 : Dim _iNo As Integer = 0 : Dim _NC As Decimal = 0 : Dim _iNC As Integer = 0
            ' _NC takes the debit total and _ND the credit total, despite the names. Example for
            ' OffsetID A with debit 100 and credits 60 and 40: 100 = 100 and the counts are 1 and
            ' 2, so it passes.
            If Qr.Count > 0 Then _NC = Qr(0).Debit : _iNC = Qr(0).iCount
            If Qc.Count > 0 Then _ND = Qc(0).Credit : _iNo = Qc(0).iCount
            If _ND <> _NC Then
                With JS_Common.JS_Msg
                    .Msg1 = "Bút toán có Mã đối ứng = " & _OffsetID & " bị lỗi: Không cân." : .Msg2 = "The entry not balance"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg : Return False
            End If
            ' A group with more than one debit row and more than one credit row is rejected even
            ' when it balances, so each offset pairs one side against one or more rows of the
            ' other.
            If _iNo > 1 AndAlso _iNC > 1 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Bút toán có Mã đối ứng = " & _OffsetID & " bị lỗi: Nhiều Nợ - Nhiều Có." : .Msg2 = "The entry not balance"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg : Return False
            End If
        Next
    End Function
    ''' <summary>
    ''' Save is offered only while the detail table has rows. This runs when the grid's data source
    ''' changes and after a successful save.
    ''' </summary>
    Private Sub LockControl()
        JS_ActionBar1.SaveEnable = List.DetailData.Rows.Count > 0
    End Sub
    ''' <summary>
    ''' Runs just before saving so the action bar holds the current status, type, header MRowID,
    ''' branch and date.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1 : .IsAllow = True : .Info.iSave = iStatus : .Info.Trans.TransID = Trans.TransID : .Info.MRowID = List.ListPosition()("MRowID") : .Info.BranchID = cmbBranchID.Text : .Info.DocumentDate = cldDocumentDate.DateTime : .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Sets defaults on the new header row and commits it with EndEdit so the bound controls show
    ''' it at once.
    ''' </summary>
    Private Sub EvaluateNew()
        JS_ActionBar1.DataSource = List.ListBind
        With List.ListAdd() : !PeriodID = JS_PeriodID : !TransID = Trans.TransID : !iApp = 3 : !iClosed = 1 : !SysID = "CB" : .EndEdit() : End With
    End Sub
    ''' <summary>
    ''' Allows in-place editing, adding and deleting rows, and cell multi-select, with sorting off.
    ''' Account choices are limited to unlocked leaf accounts starting with 11, 413, 635 or 515.
    ''' </summary>
    Private Sub GridDetail()
        Dim Obj = New JS_GridLayout() With {.GridID = MenuAllow.MenuID, .GridView = dgvDetail} : Obj.GridLayout() : Obj = Nothing
        With dgvDetail : .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True : .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True : .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace : .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default : .OptionsSelection.MultiSelect = True : .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect : .OptionsCustomization.AllowSort = False : End With
        Dim CbxAccount As JS_ComboX = TryCast(dgvDetail.Columns("AccountID").ColumnEdit, JS_ComboX)
        Dim AccountList = New CL_cmbAccountList() With {.ComboX = CbxAccount, .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND ((AccountID LIKE '11%') OR (AccountID LIKE '413%') OR (AccountID LIKE '635%') OR (AccountID LIKE '515%')))"}
        AccountList.DataLoad() : AccountList = Nothing
        Dim CbxProj As JS_ComboX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_ComboX)
        Dim ProjectList = New CL_cmbProjectList() With {.ComboX = CbxProj, .Where = " WHERE (IsLocked=0)"} : ProjectList.DataLoad() : ProjectList = Nothing
        Dim CbxJob As JS_ComboX = TryCast(dgvDetail.Columns("JobID").ColumnEdit, JS_ComboX)
        Dim JobList = New CL_cmbJobList() With {.ComboX = CbxJob, .Where = " WHERE (IsLocked=0)"} : JobList.DataLoad() : JobList = Nothing
        Dim CbxCost As JS_ComboX = TryCast(dgvDetail.Columns("CostID").ColumnEdit, JS_ComboX)
        Dim CostList = New CL_cmbCostList() With {.ComboX = CbxCost, .Where = " WHERE (IsLocked=0)"} : CostList.DataLoad() : CostList = Nothing
    End Sub
    ''' <summary>
    ''' AcceptChanges marks all detail rows unchanged before checking. Each row's errors are cleared
    ''' and rebuilt, so fixed rows lose old marks. A hidden project, job or cost column is made
    ''' visible when it is required and empty.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvDetail.UpdateSummary() : dgvDetail.ErrorReset() : List.DetailData.AcceptChanges()
        With List.DetailData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' The IsProj, IsJob and IsCost flags checked below are copied from the chosen
                ' account in CellValueChanged.
                If .Rows(i)("AccountID").Equals("") Then .Rows(i).SetColumnError("AccountID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("IsProj") = 1 AndAlso JS_IsNull(.Rows(i)("ProjID"), "").Equals("") Then .Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.") : dgvDetail.Columns("ProjID").Visible = True
                If .Rows(i)("IsJob") = 1 AndAlso JS_IsNull(.Rows(i)("JobID"), "").Equals("") Then .Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.") : dgvDetail.Columns("JobID").Visible = True
                If .Rows(i)("IsCost") = 1 AndAlso JS_IsNull(.Rows(i)("CostID"), "").Equals("") Then .Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.") : dgvDetail.Columns("CostID").Visible = True
                ' A row must carry exactly one side: both non-zero or both zero marks Debit and
                ' Credit.
                If .Rows(i)("Debit") <> 0 AndAlso .Rows(i)("Credit") <> 0 Then .Rows(i).SetColumnError("Debit", "Anh/Chị chỉ được nhập Bên Nợ hoặc Bên Có.") : .Rows(i).SetColumnError("Credit", "Anh/Chị chỉ được nhập Bên Nợ hoặc Bên Có.")
                If .Rows(i)("Debit") = 0 AndAlso .Rows(i)("Credit") = 0 Then .Rows(i).SetColumnError("Debit", "Anh/Chị phải nhập Bên Nợ hoặc Bên Có.") : .Rows(i).SetColumnError("Credit", "Anh/Chị phải nhập Bên Nợ hoặc Bên Có.")
                If .Rows(i).HasErrors = True Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next i
            If .HasErrors = True Then IsCheckDetail = False
        End With
    End Function
#End Region
#Region " JS_ EvaCalc "
    ''' <summary>
    ''' The stored procedure replaces DetailData entirely, so any earlier grid edits are lost. The
    ''' difference is then read from the row or rows for the selected cash account.
    ''' </summary>
    Private Sub EvaCalc()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CB_spEvalute_Calc" : .SqlParaClear()
            .SqlParaAdd("@BranchID", cmbBranchID.Text) : .SqlParaAdd("@CashAcctID", cmbCashAcctID.Text) : .SqlParaAdd("@Date", cldDocumentDate.DateTime) : .SqlParaAdd("@OrglID", cmbOrglID.Text) : .SqlParaAdd("@OrglRate", nudOrglRate.Value) : .SqlParaAdd("@iData", CByte(cmbiData.Text)) : List.DetailData = .ReturnDataTable()
        End With

        Dim _Dif As Decimal = 0
        Dim Q = From row In List.DetailData
                Let AccountID = row.Field(Of String)("AccountID"), Debit = row.Field(Of Decimal)("Debit"), Credit = row.Field(Of Decimal)("Credit")
                Where (Debit <> 0 OrElse Credit <> 0) AndAlso AccountID.Equals(cmbCashAcctID.Text)
                Group Debit, Credit By AccountID Into Debit = Sum(Debit), Credit = Sum(Credit)
        ' With no cash-account row, _Dif stays 0, which counts as a receipt with BaseAmt 0.
        If Q.Count > 0 Then _Dif = Q(0).Debit - Q(0).Credit
        ' Cash accounts are filtered to IDs starting with 11. A prefix other than 111 or 112
        ' leaves TransID unchanged.
        Dim Left3 As String = cmbCashAcctID.Text.Substring(0, 3)
        Select Case Left3
            ' Example: account 1122 with debit 0 and credit 500 gives _Dif = -500, so the 112 case
            ' sets BP and a positive BaseAmt of 500. A debit surplus would give BR.
            Case "111" : If _Dif >= 0 Then Trans.TransID = "CR" : List.ListSet("BaseAmt", _Dif) Else Trans.TransID = "CP" : List.ListSet("BaseAmt", -1 * _Dif)
            Case "112" : If _Dif >= 0 Then Trans.TransID = "BR" : List.ListSet("BaseAmt", _Dif) Else Trans.TransID = "BP" : List.ListSet("BaseAmt", -1 * _Dif)
        End Select
        List.ListSet("TransID", Trans.TransID)
    End Sub
#End Region
#Region " JS_ dgvDetail_ Events "
    Private Sub dgvDetail_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetail.DataSourceChanged
        LockControl()
    End Sub
    Private Sub dgvDetail_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Lookup-driven row updates happen only when the status is above 1.
        If iStatus <= 1 Then Exit Sub
        Dim Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "AccountID", "JobID", "CostID"
                Dim Lu1 As JS_ComboX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX) : If Lu1 Is Nothing Then Exit Sub
                With Lu1
                    Dim _key As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                    ' A key not found in the lookup leaves the row untouched.
                    Dim Rdr As Object = .GetDataSourceRowByKeyValue(_key) : If Rdr Is Nothing Then Exit Sub
                    Select Case e.Column.Name
                        ' Choosing an account resets the row to VND at rate 1, clears the debt and
                        ' reference IDs, and copies the account's flags that IsCheckDetail uses to
                        ' require project, job or cost.
                        Case "AccountID" : With Row : !DebtID = "" : !RefID = "" : !OrglID = "VND" : !OrglRate = 1 : !iAccount = Rdr.Item("iAccount") : !IsJob = Rdr.Item("IsJob") : !IsCost = Rdr.Item("IsCost") : !IsProj = Rdr.Item("IsProj") : End With
                        Case "JobID" : With Row : !JobName1 = Rdr.Item("JobName1") : End With
                        Case "CostID" : With Row : !CostName1 = Rdr.Item("CostName1") : End With
                    End Select
                End With
        End Select
    End Sub
    ''' <summary>
    ''' The cash account row produced by EvaCalc cannot have its AccountID edited, so the row
    ''' EvaCalc's difference came from keeps that account.
    ''' </summary>
    Private Sub dgvDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        Dim Row As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle) : If Row Is Nothing Then Exit Sub
        Select Case dgvDetail.FocusedColumn.Name
            Case "AccountID"
                If Row("AccountID").Equals(cmbCashAcctID.Text) Then e.Cancel = True : Exit Sub
        End Select
    End Sub
#End Region
#Region " JS_  Form events "
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Every page of each tab control is selected once before the user works with the form.
        ' Because the loops count down, each tab control ends on its first page.
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For ii = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = ii
            Next
            For ii = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = ii
            Next
        Next
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Trans must be loaded and handed to List before the lookups and grid are set up. Save
        ' starts disabled until Add fills the detail.
        Trans.DataGet("BP") : List.Trans = Trans : GridDetail() : ComboLoad() : iStatus = 2 : JS_ActionBar1.AddEnable = MenuAllow.IsAdd : JS_ActionBar1.SaveEnable = False : JS_ActionBar1.CloseEnable = True : JS_ActionBar1.IsShowAlert = False
        CanClose = True
        ' MRowID IS NULL loads no existing vouchers, giving an empty header set; binding must come
        ' before EvaluateNew so the new row appears in the controls.
        List.ListLoad("WHERE (G.MRowID IS NULL)") : DataBind() : EvaluateNew()
    End Sub
#End Region
#Region " JS_Ctr Events "
    ''' <summary>
    ''' Picking a type also writes the type name into Memo1, overwriting what was typed there.
    ''' </summary>
    Private Sub cmbPRTypeID_TextChanged(sender As Object, e As EventArgs) Handles cmbPRTypeID.TextChanged
        txtPRTypeName.Text = cmbPRTypeID.GetColumnValue("PRTypeName1")
        List.ListSet("PRTypeID", cmbPRTypeID.GetColumnValue("PRTypeID"))
        List.ListSet("Memo1", txtPRTypeName.Text)
    End Sub
    ''' <summary>
    ''' The currency is set from the cash account first, so that reading FixedRate from cmbOrglID
    ''' uses the new currency's row.
    ''' </summary>
    Private Sub cmbCashAcctID_TextChanged(sender As Object, e As EventArgs) Handles cmbCashAcctID.TextChanged
        cmbOrglID.Text = cmbCashAcctID.GetColumnValue("OrglID")
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate")
    End Sub
#End Region
#Region " JS_ActionBar Events "
    ''' <summary>
    ''' Add re-runs the calculation on the current header values and rebinds the grid, whose data
    ''' source change then enables Save through LockControl.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        If BefSave(1) = False Then Exit Sub
        JS_WaitFormShow() : EvaCalc() : dgcDetail.DataSource = List.DetailData : JS_WaitFormClose()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Each stage stops the save if it fails, so a later stage never runs after an earlier failure.
    ''' On success the detail is cleared, which disables Save until the next Add.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If .DetailSave() = False Then Exit Sub
        End With
        With Dev
            .SessionID = List.SessionID : .TransID = Trans.TransID : .MRowID = List.ListPosition()("MRowID") : .iSave = 2
            If .DevSave() = False Then Exit Sub
        End With
        With List : .iSave = 2 : .ListBind.EndEdit()
            If .ListSave() = True Then List.DetailData.Rows.Clear() : List.DetailData.AcceptChanges() : LockControl() : JS_ShowAlert(Me, "Đã lưu phiếu hạch toán chênh lệch tỉ giá thành công.", "Thông báo . . .")
        End With
    End Sub
    ''' <summary>
    ''' After a status change the grid stays editable but new rows cannot be added, and filters and
    ''' sorting are cleared. The document number can be typed only when the type is not
    ''' auto-numbered.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        With dgvDetail : .OptionsBehavior.ReadOnly = False : .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False : .OptionsView.ShowAutoFilterRow = False : .OptionsCustomization.AllowSort = False : .ActiveFilter.Clear() : .ClearSorting() : End With
        txtDocumentID.Enabled = Not Trans.IsAuto : If txtDocumentID.Enabled = True Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
    End Sub
#End Region
End Class
