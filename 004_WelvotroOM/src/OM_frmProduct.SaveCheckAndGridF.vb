' Code-behind for a document form. It locks buttons and fills the action bar according to iStatus,
' assigns document numbers, and validates the header before a save. It also sets up the F detail
' grid's lookup editors and checks each of that grid's rows. BefSave is the central path: it
' writes the bound controls into List, then validates the header controls, then calls IsCheckItemF
' and the other item checks, and finally either assigns an automatic number or rejects a duplicate
' one. The methods share iStatus, List, JS_ErrorPro and JS_ActionBar1, so List must be bound and
' iStatus set before they run.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Welvotro.Libs
Partial Public Class OM_frmProduct
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Both buttons start disabled, and only EDIT and ADD turn them back on, so VIEW and any other
    ''' status leave both disabled.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False
        Select Case iStatus
            Case ActionStatus.EDIT
                Dim dtrList As DataRow = List.ListPosition
                ' In EDIT, auto-ID is enabled only when the current list row has iClosed 0 and the
                ' selected branch's IsEdit column is true. The weigh button additionally needs
                ' txtDevWeigh to be empty.
                btnAutoID.Enabled = (CBool(dtrList("iClosed") = 0) AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0)))
                btnWeigh.Enabled = btnAutoID.Enabled AndAlso txtDevWeigh.Text.Equals("")
            Case ActionStatus.ADD
                btnAutoID.Enabled = True
            Case ActionStatus.VIEW
        End Select
    End Sub


    ''' <summary>
    ''' Every Info field is filled before ActionBarGet is called, so ActionBarGet sees the current
    ''' status, menu, row, branch and date. Reordering these lines would let it read stale values.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = ActionRange.Document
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
    ''' With isGetID True, the next number goes into txtDocumentID and BindWrite pushes it into
    ''' List. With False, a fixed code is attached to List.Code and the textbox is left untouched.
    ''' BefSave uses the False form for auto-numbered new documents.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Codes As New AP.AD_clsTransCode
        With Codes
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""
            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = Codes.NextID
                List.BindWrite()
            Else
                .GetFixedID()
                List.Code = Codes
            End If
        End With
    End Sub

    ''' <summary>
    ''' Every failed check jumps to EndSave, so the ErrorSave alert shows exactly when Rtn is still
    ''' False. JS_ErrorValidate returning True means the control failed. _Step 1 validates only the
    ''' branch and the object, while any other value runs the full set of checks.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim Rtn As Boolean = False
        JS_ErrorPro.Clear()

        ' BindWrite runs first because the later checks read List and its item tables rather than
        ' the controls.
        List.BindWrite()
        List.iSave = iStatus
        ' The checks are joined with Or rather than OrElse, so every validator runs and all
        ' failing controls are marked in a single pass.
        If JS_ErrorValidate(cmbBranchID) Or JS_ErrorValidate(slkObjectID) Then
            GoTo EndSave
        End If

        If _Step = 1 Then
            '1: Button OK, 0: Save Button
        Else
            txtMemo2.Focus()
            If JS_ErrorValidate(txtMemo1) Or JS_ErrorValidate(cmbDebtAcctID) Or JS_ErrorValidate(cmbExpAcctID) Or
            JS_ErrorValidate(cmbVatAcctID) Or JS_ErrorValidate(cmbStageID) Or JS_ErrorValidate(cmbIEModeID) Or
            JS_ErrorValidate(cmbPaymentID) Then
                GoTo EndSave
            End If
            ' The date may be at most seven days ahead of today, and past dates are never rejected
            ' here. For example, if today is the 10th, the 17th gives 7 and passes, while the 18th
            ' gives 8 and fails.
            If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
                JS_ErrorPro.SetError(cldDocumentDate,
                                         "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
                GoTo EndSave
            End If
            ' Project, job and cost become required only when the chosen debt or expense account
            ' carries the IsProj, IsJob or IsCost flag.
            If CBool(cmbDebtAcctID.GetColumnValue("IsProj", 0)) Then
                If JS_ErrorValidate(slkProjID) Then GoTo EndSave
            End If
            If CBool(cmbExpAcctID.GetColumnValue("IsJob", 0)) Then
                If JS_ErrorValidate(slkJobID) Then GoTo EndSave
            End If
            If CBool(cmbExpAcctID.GetColumnValue("IsCost", 0)) Then
                If JS_ErrorValidate(slkCostID) Then GoTo EndSave
            End If
            ' A document whose cmbiData is 0 must have a zero AmtOfVat total in the F grid. CByte
            ' throws if cmbiData.Text is not a number from 0 to 255.
            If CByte(cmbiData.Text) = 0 AndAlso
               dgvItemF.Columns("AmtOfVat").SummaryItem.SummaryValue <> 0 Then
                JS_ActionBar1.MsgSet = "Có gì đó sai sai ở đây: Phiếu lớp 0, mà lại có thuế GTGT."
                GoTo EndSave
            End If
            ' The item checks run in order and the first failure stops the save, so later grids
            ' are not checked on that attempt.
            If IsCheckItemF() = False Then GoTo EndSave
            If IsCheckItemS() = False Then GoTo EndSave
            If IsCheckItemV() = False Then GoTo EndSave
            If IsCheckItemM() = False Then GoTo EndSave
            ' Unlike the other checks, MM_IsCheckWrap signals failure by returning True.
            If MM.Func.MM_IsCheckWrap(List.ItemFData, List.ItemMData, chkIsWrap.Checked) = True Then GoTo EndSave
            If MM.Func.MM_IsCheckBalance(List.ItemFData, List.ItemMData) = False Then GoTo EndSave

            ' A new document with automatic numbering gets its code from SetAutoID(False) and
            ' skips the duplicate check. Every other case needs a typed document ID that
            ' List.ListExists does not already find.
            If List.Trans.IsAuto AndAlso iStatus = ActionStatus.ADD Then
                SetAutoID(False)
            Else
                If JS_ErrorValidate(txtDocumentID) Then GoTo EndSave
                If List.ListExists Then
                    JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                    GoTo EndSave
                End If
            End If
        End If
        Rtn = True
EndSave:
        If Rtn = False Then
            AP.Func.AP_ShowAlertPanel("ErrorSave")
        End If
        Return Rtn
    End Function

    ''' <summary>
    ''' The saved layout is keyed by the menu ID plus "F". Each lookup column's editor is fetched
    ''' with TryCast, so if a column's editor is of another type, the list class receives Nothing.
    ''' </summary>
    Private Sub GridF()
        With dgcItemF
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "FItemID"
        End With

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "F"
            .GridView = dgvItemF
            .Layout()
        End With

        With dgvItemF
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .OptionsSelection.MultiSelect = True
            .Columns("IdentityID").Visible = AP.AP_Shared.SetupIM.IsStoredSS
        End With
        Dim cmbStoreList As New CL.CL_cmbStoreList
        Dim cmbStoreID As JS_ComboX = TryCast(dgvItemF.Columns("StoreID").ColumnEdit, JS_ComboX)
        With cmbStoreList
            .IsAllow = True
            .ComboX = cmbStoreID
            ' The store editor lists only stores whose iStore is 0, 1, 6 or 7.
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtStore
                                         Where New Byte() {0, 1, 6, 7}.Contains(row.Field(Of Byte)("iStore"))
                                         Select row), Libs.JS_Common.JS_dtStore))
        End With
        Dim cmbUMID As JS_ComboX = TryCast(dgvItemF.Columns("UMID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbItemUM
            .ComboX = cmbUMID
            ' The unit, project and cost editors are given copies of the shared tables, so they
            ' work on their own tables rather than the shared ones.
            .DataSet(Libs.JS_Common.JS_dtUnit.Copy)
        End With
        Dim cmbIvmAcctList As New CL.CL_cmbAccountList
        Dim cmbIvmAcctID As JS_ComboX = TryCast(dgvItemF.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        With cmbIvmAcctList
            .ComboX = cmbIvmAcctID
            ' The inventory-account column offers only accounts with iAccount 5, and the
            ' offset-account column below offers only those with iAccount 8.
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtAcct
                                         Where row.Field(Of Byte)("iAccount") = 5
                                         Select row), Libs.JS_Common.JS_dtAcct))
        End With
        Dim cmbOffAcctList As New CL.CL_cmbAccountList
        Dim cmbOffAcctID As JS_ComboX = TryCast(dgvItemF.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        With cmbOffAcctList
            .ComboX = cmbOffAcctID
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtAcct
                                         Where row.Field(Of Byte)("iAccount") = 8
                                         Select row), Libs.JS_Common.JS_dtAcct))
        End With

        Dim slkProjID As JS_SearchX = TryCast(dgvItemF.Columns("ProjID").ColumnEdit, JS_SearchX)
        With New CL.CL_slkProjList
            .SearchX = slkProjID
            .DataSet(Libs.JS_Common.JS_dtProj.Copy)
        End With

        Dim slkJobID As JS_SearchX = TryCast(dgvItemF.Columns("JobID").ColumnEdit, JS_SearchX)
        With New CL.CL_slkJobList
            .SearchX = slkJobID
            ' Only jobs flagged IsProduct are offered.
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtJob
                                         Where row.Field(Of Boolean)("IsProduct")
                                         Select row), Libs.JS_Common.JS_dtJob))
        End With

        Dim slkCostID As JS_SearchX = TryCast(dgvItemF.Columns("CostID").ColumnEdit, JS_SearchX)
        With New CL.CL_slkCostList
            .SearchX = slkCostID
            .DataSet(Libs.JS_Common.JS_dtCost.Copy)
        End With

        Dim cmbVatID As JS_ComboX = TryCast(dgvItemF.Columns("VatID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbVatList
            .ComboX = cmbVatID
            ' The VAT editor keeps only codes where both IsOutput and IsAftVat are False.
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtVat
                                         Where row.Field(Of Boolean)("IsOutput") = False AndAlso
                                        row.Field(Of Boolean)("IsAftVat") = False
                                         Select row), Libs.JS_Common.JS_dtVat))
        End With
    End Sub


    ''' <summary>
    ''' AcceptChanges runs first, which marks every row Unchanged and drops deleted rows, so the
    ''' loop works on the rows that are left. An empty grid fails at once with a message and
    ''' switches to pageF. Rows flagged IsScrap, or with iItem 0, skip all cell checks.
    ''' </summary>
    Private Function IsCheckItemF() As Boolean
        dgvItemF.ErrorReset()
        List.ItemFData.AcceptChanges()
        Dim _Rtn As Boolean
        If dgvItemF.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập Sản phẩm nhập kho."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = pageF
            Return False
        End If
        _Rtn = True
        With List.ItemFData
            Dim i As Integer
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If CBool(.Rows(i)("IsScrap")) Then Continue For
                If .Rows(i)("iItem") = 0 Then
                    Continue For
                End If
                If .Rows(i)("VatID").Equals("") Then
                    ' Each missing value sets an error on its cell and makes that column visible,
                    ' so the user can see a flagged column even if it was hidden.
                    .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("VatID").Visible = True
                End If
                If .Rows(i)("UMID").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("UMID").Visible = True
                End If
                If .Rows(i)("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("StoreID").Visible = True
                End If
                If .Rows(i)("IvmAcctID").Equals("") Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(i)("OffAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("OffAcctID").Visible = True
                End If
                ' A negative product means the two quantities have opposite signs. For example,
                ' QtyUM1 5 and QtyUM2 -2 give -10, which is flagged, while a zero in either gives
                ' 0 and passes.
                If (.Rows(i)("QtyUM1") * .Rows(i)("QtyUM2")) < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If (.Rows(i)("QtyUM1") * .Rows(i)("QtyUM3")) < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                ' When the working unit is the same as unit 1, the two quantities must match
                ' exactly. For example, QtyUM 10 against QtyUM1 9.5 flags both cells. The UMID2
                ' check below applies the same rule to unit 2.
                If .Rows(i)("UMID").Equals(.Rows(i)("UMID1")) Then
                    If .Rows(i)("QtyUM") <> .Rows(i)("QtyUM1") Then
                        .Rows(i).SetColumnError("QtyUM", "Số lượng ĐVT gia công <> Số lượng ĐVT 1.")
                        .Rows(i).SetColumnError("QtyUM1", "Số lượng ĐVT gia công <> Số lượng ĐVT 1.")
                        dgvItemF.Columns("QtyUM").Visible = True
                        dgvItemF.Columns("QtyUM1").Visible = True
                    End If
                End If
                If .Rows(i)("UMID").Equals(.Rows(i)("UMID2")) Then
                    If .Rows(i)("QtyUM") <> .Rows(i)("QtyUM2") Then
                        .Rows(i).SetColumnError("QtyUM", "Số lượng ĐVT gia công <> Số lượng ĐVT 2.")
                        .Rows(i).SetColumnError("QtyUM2", "Số lượng ĐVT gia công <> Số lượng ĐVT 2.")
                        dgvItemF.Columns("QtyUM").Visible = True
                        dgvItemF.Columns("QtyUM2").Visible = True
                    End If
                End If
                ' A working quantity with no unit-1 quantity is rejected. For example, QtyUM 3
                ' with QtyUM1 0 fails.
                If .Rows(i)("QtyUM") <> 0 AndAlso
                        .Rows(i)("QtyUM1") = 0 Then
                    .Rows(i).SetColumnError("QtyUM", "Anh/Chị nhập số lượng không đúng.")
                    .Rows(i).SetColumnError("QtyUM1", "Anh/Chị nhập số lượng không đúng.")
                    dgvItemF.Columns("QtyUM").Visible = True
                    dgvItemF.Columns("QtyUM1").Visible = True
                End If
                ' A row-level message is added to any row that has cell errors, so the grid marks
                ' the whole row.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' HasErrors on the table is true if any row collected an error in this pass, which
            ' turns the result False and brings pageF to the front.
            If .HasErrors Then
                tabDetail.SelectedTabPage = pageF
                _Rtn = False
            End If
        End With
        Return _Rtn
    End Function
End Class
