' Backs the return-document form: it validates header and detail before saving, locks editing once
' the document is invoiced or inherited, sets up the item and tax grids, and manages detail rows.
' BefSave runs in two steps: step 1 checks only the header, and any other step commits pending
' edits and runs the full set of checks. LockInvoiced calls LockInherit, which reads the FrameID
' summary that GridTax creates, so the grid setup must run before locking. ItemLoad points both
' grids at the same List.ItemBind source, and ItemAdd appends rows through ItemNew. Option Compare
' Text makes string comparisons here case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.AP

Partial Public Class PM_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region "Form Variable"
#End Region

#Region "Before Call Method"

    ''' <summary>
    ''' Returns True only when every check passes. Every failure jumps to ExitSave, which shows the
    ''' ErrorSave alert. The chained Or is not short-circuit, so each validator in a group runs and
    ''' every invalid field gets its own error mark, not just the first one.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean

        ' Clears earlier error marks so that only errors from this pass are shown.
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        Dim IsOK As Boolean = False
        '-- kiểm tra before save ---
        If JS_ErrorValidate(cldDocumentDate, "") Or _
           JS_ErrorValidate(slkObjectID, "") Or _
           JS_ErrorValidate(cmbOrglID, "") Or _
           JS_ErrorValidate(cmbBranchID, "") Or _
           JS_ErrorValidate(cmbiData, "") Then GoTo ExitSave
        ' Step 1 stops after the header checks and returns without passing ExitSave, so no alert
        ' is shown.
        If _Step = 1 Then Return True
        ' Moving focus away from the active editor, then calling EndCurrentEdit on both sources,
        ' pushes the last typed values into the data before the checks below read them.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.ItemData).EndCurrentEdit()
        If JS_ErrorValidate(txtMemo1, "") Or _
           JS_ErrorValidate(cldDebtDate, "") Or _
           JS_ErrorValidate(slkDebtObjID, "") Or _
           JS_ErrorValidate(slkStaffID, "") Or _
           JS_ErrorValidate(cmbPaymentID, "") Or _
           JS_ErrorValidate(cmbDebtAcctID, "") Or _
           JS_ErrorValidate(cmbTaxImpAcctID, "") Or _
           JS_ErrorValidate(cmbVatImpAcctID, "") Or _
           JS_ErrorValidate(cmbEcsAcctID, "") Or _
           JS_ErrorValidate(cmbVatAcctID, "") Then GoTo ExitSave

        ' DateDiff counts day boundaries. A document dated today+7 passes and today+8 is rejected.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo ExitSave
        End If

        If Not SetupPM.IsMonPVI Then
            ' The month difference is calendar-based: 31 Jan and 1 Feb give 1 and fail, while 1
            ' Jan and 31 Jan give 0 and pass. The check is skipped for IsMonPVI setups and for
            ' documents marked as having no VAT.
            If Not chkIsNoneVat.Checked AndAlso Not DateDiff(DateInterval.Month, cldDocumentDate.DateTime, cldInvDate.DateTime) = 0 Then
                JS_ErrorPro.SetError(cldInvDate, "Ngày chứng từ và Ngày hóa đơn phải cùng tháng.")
                GoTo ExitSave
            End If
        End If

        ' OrElse means a project or job is required only when the chosen debt account's IsProj or
        ' IsJob column is 1. A missing column value counts as 0.
        If (cmbDebtAcctID.GetColumnValue("IsProj", 0) = 1 AndAlso JS_ErrorValidate(slkProjID, "")) OrElse _
           (cmbDebtAcctID.GetColumnValue("IsJob", 0) = 1 AndAlso JS_ErrorValidate(slkJobID, "")) Then
            GoTo ExitSave
        End If
        ' An empty invoice remark is filled from ItemName1 of the first detail row.
        If txtInvRemark.Text.Equals("") Then
            List.ItemData.AcceptChanges()
            List.ListSet("InvRemark", List.ItemData.Rows(0).Item("ItemName1"))
        End If

        If Not IsCheckDetail() Then GoTo ExitSave

        ' A non-zero import-tax total in the tax grid marks the document as an import, both on the
        ' checkbox and in the list data.
        If dgvTax.Columns("BaseAmtTax").SummaryItem.SummaryValue <> 0 Then
            chkIsImport.Checked = True
            List.ListSet("IsImport", 1)
        End If
        ' A class-0 document may not carry VAT. This message goes to the action bar instead of a
        ' field error mark.
        If CByte(cmbiData.Text) = 0 AndAlso dgvItem.Columns("BaseAmtVat").SummaryItem.SummaryValue <> 0 Then
            JS_ActionBar1.MsgSet = "Có gì đó sai sai ở đây: Phiếu lớp 0, mà lại có thuế GTGT."
            GoTo ExitSave
        End If

        ' When the transaction numbers itself and iStatus is 2, SetAutoID assigns the number.
        ' Otherwise the typed number must be present and must not already exist.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtDocumentID, "") Then GoTo ExitSave
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo ExitSave
            End If
        End If

        IsOK = True
ExitSave:
        If Not IsOK Then AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return IsOK

    End Function

    ''' <summary>
    ''' For iStatus above 2, the current row is locked when iInvoiced is 1 or iHadPV is above 0.
    ''' LockInherit runs whatever those flags are. The invoice page is disabled only when the row is
    ''' locked and iInvVatE is 1.
    ''' </summary>
    Private Sub LockInvoiced()
        Dim inLock As Boolean = False
        If iStatus > 2 Then
            Dim R As DataRow = List.ListPosition()
            If R("iInvoiced") = 1 Then inLock = True
            If R("iHadPV") > 0 Then inLock = True
            LockInherit()
        End If
        If inLock AndAlso JS_SetupAP.iInvVatE = 1 Then
            pageInv.PageEnabled = False
        Else
            pageInv.PageEnabled = True
        End If
        dgcItem.Enabled = Not inLock
        dgcTax.Enabled = Not inLock
        grbTool.Enabled = Not inLock
        grbInherits.Enabled = Not inLock

        ' The header controls below are only ever disabled here; this method never re-enables
        ' them.
        If Not inLock Then Return
        slkObjectID.Enabled = False
        slkDebtObjID.Enabled = False
        cmbOrglID.Enabled = False
        nudOrglRate.Enabled = False
        btnRate.Enabled = False
        btnCalc.Enabled = False
        cmbiData.Enabled = False
        chkIsNoneVat.Enabled = False
    End Sub
    ''' <summary>
    ''' Refreshes the tax summary, then disables the object and currency selectors when any tax row
    ''' has a FrameID. The summary comes from CreateMax("FrameID") in GridTax. No value, or empty
    ''' text, means no inherited rows.
    ''' </summary>
    Private Sub LockInherit()
        dgvTax.UpdateSummary()
        If Not dgvTax.Columns("FrameID").SummaryItem.HasValue OrElse dgvTax.Columns("FrameID").SummaryText.Equals("") Then Return
        slkObjectID.Enabled = False
        cmbOrglID.Enabled = False
    End Sub

#End Region

#Region "Delelegate Method"

    '-- danh sách các loại Giao Diện ---
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim zGrid As New JS_GridLayout
        With zGrid
            ' The item grid uses MenuID plus "I" and the tax grid uses "X", so each grid keeps its
            ' own saved layout.
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
            .OptionsView.ShowAutoFilterRow = True

            .Columns("IdentityID").Visible = SetupIM.IsStoredSS
            ' With IsLockPPM set, cost and amount cells can be edited only when MenuAllow.IsRL is
            ' true.
            If SetupPM.IsLockPPM Then
                .Columns("CostUM").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("OrglAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("BaseAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
            End If
            ' In quantity-only mode, every money column of the item grid is hidden.
            If DefaultPM.IsOnlyQty Then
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

        Dim zcmbCurrent As JS_ComboX
        '-- StoreID --
        Dim clsStoreList As New CL.CL_cmbStoreList
        zcmbCurrent = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)
        With clsStoreList
            .IsAllow = True
            .ComboX = zcmbCurrent
            ' The store list is limited to rows whose iStore is 0, 1 or 6 through 9.
            .DataSet(JS_Linq2Table((From row In JS_dtStore _
                                    Where {0, 1, 6, 7, 8, 9}.Contains(row.Field(Of Byte)("iStore")) _
                                    Select row), JS_dtStore))
        End With
        '-- đơn vị tính --
        Dim zcmbItemUM As JS_ComboX
        zcmbItemUM = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim clsItemUM As New CL.CL_cmbItemUM
        With clsItemUM
            .ComboX = zcmbItemUM
            ' Copy gives the combo its own table, so changes through it leave the shared unit
            ' table untouched.
            .DataSet(JS_dtUnit.Copy)
        End With
        '--- Thuế GTGT ----
        Dim zcmbVatList As JS_ComboX
        zcmbVatList = TryCast(dgvItem.Columns("VatID").ColumnEdit, JS_ComboX)
        Dim clsCmbVatList As New CL.CL_cmbVatList
        With clsCmbVatList
            .ComboX = zcmbVatList
            .DataSet(JS_dtVat.Copy)
        End With
        '--- Inventory Acct ----
        Dim cmbIvmAcctID As JS_ComboX
        Dim clsIvmAcctList As New CL.CL_cmbAccountList
        cmbIvmAcctID = TryCast(dgvItem.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        With clsIvmAcctList
            .ComboX = cmbIvmAcctID
            ' Inventory accounts are those with iAccount 0, 5 or 7, excluding any AccountID that
            ' starts with "242".
            .DataSet(JS_Linq2Table((From row In JS_dtAcct _
                                      Where {0, 5, 7}.Contains(row.Field(Of Byte)("iAccount")) _
                                      AndAlso Not row.Field(Of String)("AccountID").StartsWith("242") _
                                      Select row), JS_dtAcct))
        End With
    End Sub
    Private Sub GridTax()
        dgcTax.Dock = DockStyle.Fill
        Dim zcls As New JS_GridLayout
        With zcls
            .GridID = MenuAllow.MenuID & "X"
            .GridView = dgvTax
            .Layout()
            ' Creates the FrameID maximum summary that LockInherit reads to detect inherited rows.
            .CreateMax("FrameID")
        End With
        With dgvTax
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True
            If DefaultPM.IsOnlyQty Then
                .Columns("PercentDis").Visible = False
                .Columns("OrglAmtDis").Visible = False
                .Columns("BaseAmtDis").Visible = False
                .Columns("OrglAmtTax").Visible = False
                .Columns("BaseAmtTax").Visible = False
                .Columns("OrglAmtEcs").Visible = False
                .Columns("BaseAmtEcs").Visible = False
            End If
        End With
        Dim zcmb As JS_ComboX
        zcmb = TryCast(dgvTax.Columns("SignalID").ColumnEdit, JS_ComboX)
        Dim cls As New CL.CL_cmbSignal
        With cls
            .ComboX = zcmb
            ' Only signals with IsLocked=0 are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

#End Region

#Region "Item Method"

    Private Sub ItemBind()
        ' Bindings are added once. Adding a second binding to the same property would raise an
        ' error on later loads.
        If txtItemID.DataBindings.Count > 0 Then Return
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    ''' <summary>
    ''' Does nothing until the form is shown. Both grids share List.ItemBind, so the item and tax
    ''' views show the same rows. Temporary loads skip the text-box bindings.
    ''' </summary>
    Private Sub ItemLoad(ByVal IsTemp As Boolean)
        If Not IsShowed Then Return
        List.ItemLoad(IsTemp)
        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind
        If IsTemp Then Return
        ItemBind()
    End Sub

    ''' <summary>
    ''' Adds a row only in statuses above 1, with no grid filter active, with PT1 enabled and with
    ''' loaded detail data. With 3 rows, focus on row 1 returns. Focus on row 2 with an empty ItemID
    ''' also returns.
    ''' </summary>
    Private Sub ItemAdd()
        If Not iStatus > 1 Then Return
        If dgvItem.ActiveFilter.Count > 0 Then Return
        If Frw.IsDisable("PT1") Then Return
        If List.ItemData Is Nothing Then Return
        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()
        ' The empty branch is deliberate: an empty grid falls straight through to ItemNew.
        If dgvItem.RowCount <= 0 Then
        ElseIf dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then
            Return
        ElseIf dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then
            Return
        End If

        ItemNew()
    End Sub

    ''' <summary>
    ''' Each new detail row starts with the default store from DefaultPM.StoreID.
    ''' </summary>
    Private Function ItemNew() As DataRow
        Dim RItem As DataRow = List.ItemNew()
        RItem("StoreID") = DefaultPM.StoreID
        Return RItem
    End Function

#End Region

End Class
