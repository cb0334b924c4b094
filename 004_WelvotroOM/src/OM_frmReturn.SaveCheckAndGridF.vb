' Checks a document before saving and sets up and checks its product detail grid. BefSave runs the
' header checks and then IsCheckItemF and the other detail checks, followed by the wrap and
' balance checks and the document-number check. It stops at the first stage that fails and shows a
' single save-error alert. GridF lays out dgvItemF and loads filtered lookup tables into its
' column editors. IsCheckItemF then marks errors in List.ItemFData, and the button-edit handler
' fills the lot or remark cells of the focused row through modal dialogs.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP

Partial Public Class OM_frmReturn
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' When _Step is 1, only the branch and object are checked; any other value runs the full
    ''' chain. Every failure jumps to lblOut while Succeed is still False, so exactly one alert
    ''' appears, whichever check failed.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim Succeed As Boolean = False

        ' List.BindWrite and the iSave assignment run before any early exit, so they take effect
        ' even when _Step is 1 or a check fails.
        JS_Common.JS_ErrorPro.Clear()
        List.BindWrite()
        List.iSave = iStatus

        ' Using Or instead of OrElse evaluates both validators, so both controls get marked even
        ' when the first one already fails.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") = True Or JS_Funs.JS_ErrorValidate(slkObjectID, "") = True Then
            GoTo lblOut
        End If

        If _Step = 1 Then
            Succeed = True
            GoTo lblOut
        End If

        txtMemo2.Focus()

        ' Or again makes all seven validations run, so every empty header field is marked in one
        ' pass rather than one per save attempt.
        If JS_Funs.JS_ErrorValidate(txtMemo1, "") = True Or JS_Funs.JS_ErrorValidate(cmbStageID, "") = True Or
          JS_Funs.JS_ErrorValidate(cmbDebtAcctID, "") = True Or JS_Funs.JS_ErrorValidate(cmbExpAcctID, "") = True Or JS_Funs.JS_ErrorValidate(cmbVatAcctID, "") = True Or
          JS_Funs.JS_ErrorValidate(cmbIEModeID, "") = True Or JS_Funs.JS_ErrorValidate(cmbPaymentID, "") = True Then
            GoTo lblOut
        End If

        ' DateDiff counts the days from today to the document date. A date 8 days ahead gives 8
        ' and is rejected, 7 days ahead passes, and past dates give negative values and pass.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo lblOut
        End If

        ' A project, job or cost code is required only when the chosen account row has IsProj,
        ' IsJob or IsCost set. The debt account controls the project, and the expense account
        ' controls the job and cost.
        If CType(cmbDebtAcctID.GetColumnValue("IsProj", 0), Boolean) = True Then
            If JS_Funs.JS_ErrorValidate(slkProjID, "") = True Then
                GoTo lblOut
            End If
        End If

        If CType(cmbExpAcctID.GetColumnValue("IsJob", 0), Boolean) = True Then
            If JS_Funs.JS_ErrorValidate(slkJobID, "") = True Then
                GoTo lblOut
            End If
        End If

        If CType(cmbExpAcctID.GetColumnValue("IsCost", 0), Boolean) = True Then
            If JS_Funs.JS_ErrorValidate(slkCostID, "") = True Then
                GoTo lblOut
            End If
        End If

        '---Kiểm tra thuế GTGT để lót được không lót được
        If CType(cmbiData.Text, Byte) = 0 Then
            ' When cmbiData is 0, any nonzero AmtOfVat total in the grid summary blocks saving.
            ' This message goes to the action bar, not to a control error.
            If dgvItemF.Columns("AmtOfVat").SummaryItem.SummaryValue <> 0 Then
                JS_ActionBar1.MsgSet = "Có gì đó sai sai ở đây: Phiếu lớp 0, mà lại có thuế GTGT."
                GoTo lblOut
            End If
        End If


        ' The detail checks run in the order F, S, V, M and stop at the first failure, so later
        ' grids are neither checked nor brought to the front.
        If IsCheckItemF() = False Then GoTo lblOut
        If IsCheckItemS() = False Then GoTo lblOut
        If IsCheckItemV() = False Then GoTo lblOut
        If IsCheckItemM() = False Then GoTo lblOut

        ' The two results have opposite senses: MM_IsCheckWrap fails on True, while
        ' MM_IsCheckBalance fails on False.
        If MM.Func.MM_IsCheckWrap(List.ItemFData, List.ItemMData, chkIsWrap.Checked) = True Then GoTo lblOut
        If MM.Func.MM_IsCheckBalance(List.ItemFData, List.ItemMData) = False Then GoTo lblOut

        ' When List.Trans.IsAuto is True and iStatus is 2, SetAutoID(False) supplies the number
        ' and the typed one is not checked. Otherwise the typed number must be filled, and
        ' List.ListExists must not report a duplicate.
        If List.Trans.IsAuto = True AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_Funs.JS_ErrorValidate(txtDocumentID, "") = True Then GoTo lblOut
            If List.ListExists = True Then
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo lblOut
            End If
        End If

        Succeed = True
lblOut:
        If Succeed = False Then Call AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return Succeed
    End Function

#Region " Danh sách câu truy vấn "

    ''' <summary>
    ''' Each lookup editor takes either a copy of its full table or only the rows matching a filter,
    ''' so each column offers only its allowed choices.
    ''' </summary>
    Private Sub GridF()
        With dgcItemF
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "FItemID"
        End With

        Dim gLayout As New JS_GridLayout
        With gLayout
            .GridID = MenuAllow.MenuID & "F"
            .GridView = dgvItemF
            .Layout()
        End With

        With dgvItemF
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            ' The IdentityID column is shown only when SetupIM.IsStoredSS is True.
            .Columns("IdentityID").Visible = AP.AP_Shared.SetupIM.IsStoredSS
        End With

        '---Gán giá trị cho combo----
        Dim cmbStore As New CL.CL_cmbStoreList
        With cmbStore
            .IsAllow = True
            .ComboX = TryCast(dgvItemF.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' The store editor lists only stores whose iStore is 0 or 1.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtStore Where {0, 1}.Contains(row.Field(Of Byte)("iStore"))).Select(Function(row) row), JS_dtStore))
        End With

        Dim cmbUnit As New CL.CL_cmbItemUM
        With cmbUnit
            .ComboX = TryCast(dgvItemF.Columns("UMID").ColumnEdit, JS_ComboX)
            ' Copy hands the editor its own table instance instead of the shared JS_dtUnit; the
            ' project and cost editors below do the same.
            .DataSet(JS_dtUnit.Copy)
        End With

        '---Cài combobox cho cột Tài khoản
        Dim cmbIvmAcct As New CL.CL_cmbAccountList
        With cmbIvmAcct
            .ComboX = TryCast(dgvItemF.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' IvmAcctID and OffAcctID both draw on JS_dtAcct, filtered to iAccount 5 and 8
            ' respectively.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 5).Select(Function(row) row), JS_dtAcct))
        End With

        Dim cmbOffAcct As New CL.CL_cmbAccountList
        With cmbOffAcct
            .ComboX = TryCast(dgvItemF.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 8).Select(Function(row) row), JS_dtAcct))
        End With

        Dim cmbProj As New CL.CL_slkProjList
        With cmbProj
            .SearchX = TryCast(dgvItemF.Columns("ProjID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtProj.Copy)
        End With

        Dim slkJob As New CL.CL_slkJobList
        With slkJob
            .SearchX = TryCast(dgvItemF.Columns("JobID").ColumnEdit, JS_SearchX)
            ' Only jobs with IsProduct set are offered.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtJob Where row.Field(Of Boolean)("IsProduct")).Select(Function(row) row), JS_dtJob))
        End With

        Dim slkCost As New CL.CL_slkCostList
        With slkCost
            .SearchX = TryCast(dgvItemF.Columns("CostID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtCost.Copy)
        End With

        'cbo thuế 
        Dim cmbVatID As New CL.CL_cmbVatList
        With cmbVatID
            .ComboX = TryCast(dgvItemF.Columns("VatID").ColumnEdit, JS_ComboX)
            ' Only VAT codes with both IsOutput and IsAftVat False are offered.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtVat Where row.Field(Of Boolean)("IsOutput") = False AndAlso row.Field(Of Boolean)("IsAftVat") = False).Select(Function(row) row), JS_dtVat))
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Returns False when the grid is empty or when any row ends up with a column error. In both
    ''' cases the pageF tab is selected so the user sees the problem.
    ''' </summary>
    Private Function IsCheckItemF() As Boolean
        dgvItemF.ErrorReset()

        If dgvItemF.RowCount <= 0 Then
            JS_Msg.Msg1 = "Anh/Chị chưa nhập Sản phẩm nhập kho." : JS_Msg.Msg2 = "Please input detail data"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = pageF
            Return False
        End If

        ' AcceptChanges removes rows marked Deleted and sets the rest to Unchanged. Reading Item
        ' on a Deleted row in the loop below would throw.
        List.ItemFData.AcceptChanges()

        Dim IsCheck As Boolean = True, IsCheckQty As Boolean = True
        Dim QtyUM1F As Decimal = dgvItemF.Columns("QtyUM1").SummaryItem.SummaryValue
        Dim QtyUM1M As Decimal = dgvItemM.Columns("QtyUM1").SummaryItem.SummaryValue
        ' When the QtyUM1 totals of both the F and M grids are zero, the positive-quantity check
        ' further down is skipped.
        If QtyUM1F = 0 And QtyUM1M = 0 Then IsCheckQty = False
        With List.ItemFData
            For i As Integer = 0 To .Rows.Count - 1
                ' Errors are cleared before the skip tests, so scrap rows and rows with iItem 0
                ' never keep errors from an earlier pass that would make .HasErrors True.
                .Rows(i).ClearErrors()

                If CType(.Rows(i).Item("IsScrap"), Boolean) = True Then
                    Continue For
                End If

                If .Rows(i).Item("iItem") = 0 Then
                    Continue For
                End If

                ' An empty required cell gets a column error, and its column is unhidden so the
                ' marked cell is visible.
                If .Rows(i).Item("VatID").Equals("") Then
                    .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("VatID").Visible = True
                End If

                If .Rows(i).Item("UMID").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("UMID").Visible = True
                End If

                If .Rows(i).Item("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("StoreID").Visible = True
                End If

                If .Rows(i).Item("IvmAcctID").Equals("") Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("IvmAcctID").Visible = True
                End If

                If .Rows(i).Item("OffAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("OffAcctID").Visible = True
                End If

                '---Kiểm tra số lượng
                If .Rows(i).Item("UMID").Equals(.Rows(i).Item("UMID1")) Then
                    ' When the work unit equals unit 1, the two quantities must match. For
                    ' example, UMID = UMID1 with QtyUM 10 and QtyUM1 12 marks both cells.
                    If .Rows(i).Item("QtyUM") <> .Rows(i).Item("QtyUM1") Then
                        .Rows(i).SetColumnError("QtyUM", "Số lượng ĐVT gia công <> Số lượng ĐVT 1.")
                        .Rows(i).SetColumnError("QtyUM1", "Số lượng ĐVT gia công <> Số lượng ĐVT 1.")
                        dgvItemF.Columns("QtyUM").Visible = True
                        dgvItemF.Columns("QtyUM1").Visible = True
                    End If
                End If

                If .Rows(i).Item("UMID").Equals(.Rows(i).Item("UMID2")) Then
                    If .Rows(i).Item("QtyUM") <> .Rows(i).Item("QtyUM2") Then
                        .Rows(i).SetColumnError("QtyUM", "Số lượng ĐVT gia công <> Số lượng ĐVT 2.")
                        .Rows(i).SetColumnError("QtyUM2", "Số lượng ĐVT gia công <> Số lượng ĐVT 2.")
                        dgvItemF.Columns("QtyUM").Visible = True
                        dgvItemF.Columns("QtyUM2").Visible = True
                    End If
                End If

                ' A nonzero QtyUM paired with a zero QtyUM1 is rejected on both cells.
                If .Rows(i).Item("QtyUM") <> 0 AndAlso .Rows(i).Item("QtyUM1") = 0 Then
                    .Rows(i).SetColumnError("QtyUM", "Anh/Chị nhập số lượng không đúng.")
                    .Rows(i).SetColumnError("QtyUM1", "Anh/Chị nhập số lượng không đúng.")
                    dgvItemF.Columns("QtyUM").Visible = True
                    dgvItemF.Columns("QtyUM1").Visible = True
                End If

                '----Kiểm tra số dương/ âm
                If IsCheckQty = True Then
                    ' Zero or negative QtyUM1 and QtyUM2 are marked here, but these columns are
                    ' not unhidden.
                    If .Rows(i).Item("QtyUM1") <= 0 Then
                        .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    End If
                    If .Rows(i).Item("QtyUM2") <= 0 Then
                        .Rows(i).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                    End If
                End If

                ' A negative product means opposite signs. For example, 5 and -2 give -10 and are
                ' marked, while a zero in either cell passes.
                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM2") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If

                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                ' The row-level text gives the row its own error indicator in addition to the cell
                ' errors.
                If .Rows(i).HasErrors = True Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' The table's HasErrors covers every row, so one marked row fails the whole check.
            If .HasErrors = True Then
                tabDetail.SelectedTabPage = pageF
                IsCheck = False
            End If
        End With

        Return IsCheck
    End Function

    Private Sub dgvItemF_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItemF.ButtonEditClick
        ' Nothing is done when no data row has focus, such as on the new-item row.
        Dim drF As DataRow = dgvItemF.GetDataRow(dgvItemF.FocusedRowHandle)
        If drF Is Nothing Then Exit Sub

        If dgvItemF.FocusedColumn.Name.Equals("LotNo") = True Then
            If drF.Item("FItemID").Equals("") Then Exit Sub

            ' The lot dialog gets the branch, cmbiData, the item and its unit IDs. Using disposes
            ' the form even on the Exit Sub paths inside.
            Using frm As New AP.AP_frmLotBal : With frm
                .List.IsBal = True
                .List.BranchID = cmbBranchID.Text
                .List.iData = CType(cmbiData.Text, Byte)
                .List.ItemID = drF.Item("FItemID")
                .ItemName1 = drF.Item("ItemName1")
                .UMID1 = drF.Item("UMID1")
                .UMID2 = drF.Item("UMID2")
                ' Only DialogResult.None cancels; for any other result, a Nothing from SelectedRow
                ' still leaves the row unchanged.
                If .ShowDialog() = DialogResult.None Then Exit Sub

                Dim drSelected As DataRow = .SelectedRow()
                If drSelected Is Nothing Then Exit Sub
                ' LotID and LotNo are written to the data row, and SetFocusedValue also updates
                ' the focused cell so the grid shows the chosen lot at once.
                drF.Item("LotID") = drSelected.Item("LotID")
                drF.Item("LotNo") = drSelected.Item("LotNo")
                dgvItemF.SetFocusedValue(drSelected.Item("LotNo"))
            End With : End Using
        Else
            ' Any other button column edits its own cell's text in the remark dialog, and only OK
            ' writes the new text back.
            Using frm As New AP_Remark : With frm
                .Remark = drF.Item(dgvItemF.FocusedColumn.Name)
                If .ShowDialog() <> DialogResult.OK Then Exit Sub

                dgvItemF.SetFocusedValue(.Remark)
                drF.Item(dgvItemF.FocusedColumn.Name) = .Remark
            End With : End Using
        End If
    End Sub

End Class
