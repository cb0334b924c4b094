' Runs the invoice form's item grid and its form events. Me_Load builds both grids before loading
' data, combos, the find bar and bindings. After that, a change to txtMRowID or a move to the
' document tab reloads the item rows through ItemLoad. The state value iStatus gates most
' handlers: dgvList_DataSourceChanged sets it to 0 or 1 from the list count, and only values above
' 1 let header and cell edits cascade into other fields or amount recalculation. Option Compare
' Text makes the Select Case tests on strings case-insensitive, but the String.Equals checks stay
' case-sensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.EV
Imports Welvotro.CL
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Imports Welvotro.SS
Partial Public Class SM_frmInvoice
    Inherits JS_Form


    ''' <summary>
    ''' Applies the saved layout, which is keyed by the menu ID plus "I". It then sets in-place
    ''' editing with cell multi-select, applies the price and discount locks and the quantity-only
    ''' mode, and binds the VAT, account and project lookup editors to their own filtered tables.
    ''' </summary>
    Private Sub GridItem()
        '----------------------------------------------------------------------
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim SM_GridItem As New JS_GridLayout()
        With SM_GridItem
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            ' While a lock flag is on, whether these columns can be edited follows MenuAllow.IsRL.
            ' While it is off, their AllowEdit setting is left as it was.
            If AP_Shared.DefaultSM.IsLockSPM Then
                .Columns("UnitUM").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("OrglAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("BaseAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
            End If

            If AP_Shared.DefaultSM.IsLockSPD Then
                .Columns("PercentDis").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("OrglAmtDis").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("BaseAmtDis").OptionsColumn.AllowEdit = MenuAllow.IsRL
            End If


            ' Quantity-only mode hides every price, discount and VAT amount column. IsCheckItem
            ' can still make UnitUM visible again when a row has a negative price.
            If AP_Shared.DefaultSM.IsOnlyQty Then
                .Columns("UnitUM").Visible = 0
                .Columns("OrglAmt").Visible = 0
                .Columns("BaseAmt").Visible = 0
                .Columns("PercentDis").Visible = 0
                .Columns("OrglAmtDis").Visible = 0
                .Columns("BaseAmtDis").Visible = 0

                .Columns("OrglAmtBefVat").Visible = 0
                .Columns("BaseAmtBefVat").Visible = 0
                .Columns("OrglAmtVat").Visible = 0
                .Columns("BaseAmtVat").Visible = 0
                .Columns("OrglAmtAftVat").Visible = 0
                .Columns("BaseAmtAftVat").Visible = 0
            End If

        End With
        '-------------------------------------------------------------------------------------------
        Dim cboVat As JS_ComboX = TryCast(dgvItem.Columns("VatID").ColumnEdit, JS_ComboX)
        Dim SM_cboVat As New CL_cmbVatList() With {.ComboX = cboVat}
        SM_cboVat.DataSet(JS_dtVat.Copy())
        '-------------------------------------------------------------------------------------------
        Dim SM_cboOffAcct As New CL_cmbAccountList()
        Dim cboOffAcct As JS_ComboX = TryCast(dgvItem.Columns("OffAcctID").ColumnEdit, JS_ComboX)

        ' Field(Of Byte) needs iAccount to be typed as Byte, or the query throws when it is
        ' enumerated. The offset list keeps accounts of type 7, the sale list keeps types 6 and 7,
        ' and the discount list keeps AccountIDs that begin with "521".
        Dim SM_dtOffAcct = From row In JS_dtAcct
                           Where row.Field(Of Byte)("iAccount") = 7
                           Select row
        SM_cboOffAcct.ComboX = cboOffAcct
        SM_cboOffAcct.DataSet(JS_Linq2Table(SM_dtOffAcct, JS_dtAcct))
        '-------------------------------------------------------------------------------------------
        Dim SM_cboSaleAcct As New CL_cmbAccountList()
        Dim cboSaleAcct As JS_ComboX = TryCast(dgvItem.Columns("SaleAcctID").ColumnEdit, JS_ComboX)
        Dim SM_dtSale = From row In JS_dtAcct
                        Where New Integer() {6, 7}.Contains(row.Field(Of Byte)("iAccount"))
                        Select row
        SM_cboSaleAcct.ComboX = cboSaleAcct
        SM_cboSaleAcct.DataSet(JS_Linq2Table(SM_dtSale, JS_dtAcct))
        '-------------------------------------------------------------------------------------------
        Dim SM_cboDisAcct As New CL_cmbAccountList()
        Dim cboDisAcct As JS_ComboX = TryCast(dgvItem.Columns("DisAcctID").ColumnEdit, JS_ComboX)
        Dim SM_dtDis = From row In JS_dtAcct
                       Where row.Field(Of String)("AccountID").StartsWith("521")
                       Select row
        SM_cboDisAcct.ComboX = cboDisAcct
        SM_cboDisAcct.DataSet(JS_Linq2Table(SM_dtDis, JS_dtAcct))
        '-------------------------------------------------------------------------------------------
        Dim slkProj As JS_SearchX = TryCast(dgvItem.Columns("ProjID").ColumnEdit, JS_SearchX)
        Dim SM_slkProj As New CL_slkProjList()
        SM_slkProj.SearchX = slkProj
        SM_slkProj.DataSet(JS_dtProj.Copy)
        '-------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown. It then uses the key in txtMRowID as the session
    ''' ID, so the grid shows the items of whichever document is current.
    ''' </summary>
    Private Sub ItemLoad()
        If Not IsShowed Then Exit Sub
        List.SessionID = txtMRowID.Text
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData()
    End Sub
    ''' <summary>
    ''' Returns False when the currency totals disagree, and in that case skips the per-row checks.
    ''' Otherwise it marks each bad cell, makes that cell's column visible even if it was hidden,
    ''' and returns False if any row has an error.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        '--------------------------------------------------------------------------------
        IsCheckItem = True
        dgvItem.ErrorReset()
        ' AcceptChanges marks every row of ItemData as unchanged before the checks run.
        List.ItemData.AcceptChanges()

        ' kiểm tra Tiền phải bằng 
        Dim dbOAmt As Decimal = dgvItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue
        Dim dbBAmt As Decimal = dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue

        ' For VND the summed original and base amounts before VAT must be exactly equal. For any
        ' other currency the converted total may differ from the base total by up to 1000. For
        ' example, 100.00 at a rate of 23000 gives 2,300,000: a base of 2,300,800 passes, and a
        ' base of 2,301,500 fails.
        If cmbOrglID.Text.Equals("VND") Then
            If dbOAmt <> dbBAmt Then
                JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
                Return False
            End If
        Else
            If System.Math.Abs(dbOAmt * nudOrglRate.Value - dbBAmt) > 1000 Then
                JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
                Return False
            End If
        End If

        With List.ItemData
            ' Errors are cleared per row before the checks, so a row that was fixed loses its old
            ' marks.
            For iR As Integer = 0 To .Rows.Count - 1

                With .Rows(iR)
                    .ClearErrors()

                    If .Item("VatID").Equals("") Then
                        .SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("VatID").Visible = True
                    End If

                    If .Item("UnitUM") < 0 Then
                        .SetColumnError("UnitUM", "Cấm nhập Đơn giá âm (<0)")
                        dgvItem.Columns("UnitUM").Visible = True
                    End If


                    If .Item("OffAcctID").Equals("") Then
                        .SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("OffAcctID").Visible = True
                    End If

                    If .Item("SaleAcctID").Equals("") Then
                        .SetColumnError("SaleAcctID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("SaleAcctID").Visible = True
                    End If

                    If .Item("DisAcctID").Equals("") Then
                        .SetColumnError("DisAcctID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("DisAcctID").Visible = True
                    End If

                    ' DateDiff counts the days from the document date to SIDate. With a document
                    ' on the 1st, an SIDate on the 10th and iEarlySVI set to 5, the difference is
                    ' 9, which is more than 5, so the cell is flagged.
                    If DateDiff(DateInterval.Day, cldDocumentDate.DateTime, CDate(.Item("SIDate"))) > AP_Shared.SetupSM.iEarlySVI Then
                        .SetColumnError("SIDate", "Ngày xuất hóa đơn chỉ được trước ngày xuất hàng tối đa: " & AP_Shared.SetupSM.iEarlySVI.ToString() & " ngày.")
                        dgvItem.Columns("SIDate").Visible = True
                    End If

                    ' A month DateDiff counts calendar-month boundaries, so the 31st of one month
                    ' and the 1st of the next already differ by 1. If both date checks fail, this
                    ' message replaces the earlier one on SIDate.
                    If Not AP_Shared.SetupSM.IsMonSVI Then
                        If DateDiff(DateInterval.Month, cldDocumentDate.DateTime, CDate(.Item("SIDate"))) <> 0 Then
                            .SetColumnError("SIDate", "Ngày hạch toán hóa đơn và ngày xuất hàng phải cùng tháng.")
                            dgvItem.Columns("SIDate").Visible = True
                        End If
                    End If

                    If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End With

            Next
            If .HasErrors Then IsCheckItem = False
        End With
    End Function
    '-------------------------------------------------------------------------------------------
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, _
    ByVal e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Amounts are recalculated only in the editing state.
        If iStatus <= 1 Then Exit Sub

        '------------------------------------------------------------------------------------
        Dim DR As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If DR Is Nothing Then Exit Sub
        ' Only price, discount, VAT code and VAT amount edits start a recalculation.
        Select Case e.Column.Name
            Case "UnitUM", "OrglAmt", "BaseAmt", _
                 "PercentDis", "OrglAmtDis", "BaseAmtDis", _
                  "VatID", _
                 "OrglAmtVat", "BaseAmtVat"
                ' Any error in the steps below jumps to Err_Line and is not raised. Both that path
                ' and the normal path fall through to clear the flag.
                On Error GoTo Err_Line
                ' While the flag is set, any nested CellValueChanged raised during CalcAmt returns
                ' at once, so one edit leads to a single calculation.
                If CalcSM.IsCalculating Then Exit Sub
                CalcSM.IsCalculating = True

                ' The header's current currency and rate are pushed into the calculator before
                ' each run, so every row is computed with the rate shown on the form.
                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value

                CalcSM.CalcAmt(DR, e.Column.Name)
Err_Line:
                CalcSM.IsCalculating = False
        End Select
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub dgvItem_ButtonEditClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        ' Uses the focused row and column, not the event arguments. It edits that cell's text in
        ' the remark dialog and, on OK, writes the result to both the editor and the DataRow.
        Dim DR As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If DR Is Nothing Then
            Exit Sub
        End If


        Dim SM_Remark As New AP_Remark()
        With SM_Remark
            .Remark = DR(dgvItem.FocusedColumn.Name)
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                dgvItem.SetFocusedValue(.Remark)
                DR(dgvItem.FocusedColumn.Name) = .Remark
            End If
        End With
    End Sub

    '-------------------------------------------------------------------------------------------
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Steps backwards through every page of tabList and, for each one, through every page of
        ' tabCommon and tabDetail, so the first page of each tab ends up selected. Each change of
        ' tabList selection also runs tabList_SelectedPageChanged, which can call ItemLoad when
        ' the document page is selected.
        For i As Integer = (tabList.TabPages.Count - 1) To 0 Step -1
            tabList.SelectedTabPageIndex = i

            For i1 As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = i1
            Next

            For i1 As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i1
            Next
        Next

        ' The dual-data selector and its label and name box are shown only when JS_SetupAP.IsDual
        ' is on.
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual

    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' The form's KeyDown receives keys pressed in child controls only when KeyPreview is on.
        If e.KeyCode = Keys.F8 Then dgcItem.SetFocus()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub Me_Load(ByVal sender As Object, _
     ByVal e As EventArgs) Handles MyBase.Load

        ' The transaction info for this menu is fetched and shared with List before the grids are
        ' built and the data is loaded.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()


        Object_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' A width of zero keeps txtMRowID on the form, so its TextChanged still drives item
        ' loading, but it takes up no visible space.
        txtMRowID.Width = 0
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' While editing, the debt, invoice and customer dates follow the document date. A later change
    ''' of payment term can still move the debt date.
    ''' </summary>
    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        If iStatus <= 1 Then Exit Sub
        cldDebtDate.DateTime = cldDocumentDate.DateTime
        cldInvDate.DateTime = cldDocumentDate.DateTime
        cldCusDate.DateTime = cldDocumentDate.DateTime

    End Sub
    ''' <summary>
    ''' Reloads items only outside editing and only while the document page is open, so a key change
    ''' during editing does not replace the rows being edited. AutoID is enabled only in state 1.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub

        btnAutoID.Enabled = (iStatus = 1)

        ItemLoad()
    End Sub
    ''' <summary>
    ''' The list filter is active only on the list page outside editing. Opening the document page
    ''' turns the filter off and reloads items, unless an edit is in progress.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ItemLoad()
        End Select
    End Sub


    '--------------------------------------------------------------------------------------------


    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' IIf returns an Object, which is converted to iStatus. An empty list gives 0 and any row
        ' count gives 1.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#Region "====================== KHU VỰC EVENT ======================"

    ''' <summary>
    ''' The customer name is refreshed in every state. The defaults below are copied only while
    ''' editing.
    ''' </summary>
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Exit Sub

        ' When the user is typing in the customer field and the debt object field is enabled, the
        ' debt object follows the customer. Payment and currency are then read from slkDebtObjID
        ' after its Text is set, so they come from the newly chosen row.
        If slkObjectID.IsEditorActive AndAlso slkDebtObjID.Enabled Then
            slkDebtObjID.Text = slkObjectID.GetColumnValue("ObjectID", "")
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If

        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")


        cmbCusNationID.Text = slkObjectID.GetColumnValue("NationID", "")
        ' The customer's staff member is copied only when no default staff is configured.
        If AP_Shared.DefaultSM.StaffID.Equals("") Then slkStaffID.Text = slkObjectID.GetColumnValue("StaffID", "")

    End Sub
    Private Sub slkDebtObjID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDebtObjID.EditValueChanged
        txtDebtObjName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Exit Sub

        If slkDebtObjID.IsEditorActive AndAlso cmbOrglID.Enabled Then
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If


        txtInvName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkDebtObjID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkDebtObjID.GetColumnValue("TaxCode", "")

        ' For the HNP and HNF company codes the buyer comes from ObjectName2. For every other code
        ' it comes from Buyer.
        Select Case AP_Shared.SetupAD.CZID
            Case "HNP", "HNF"
                txtInvBuyer.Text = slkDebtObjID.GetColumnValue("ObjectName2", "")
            Case Else
                txtInvBuyer.Text = slkDebtObjID.GetColumnValue("Buyer", "")
        End Select

        ' The debt account is taken from the debt object only when no default DebtAcctID2 is set.
        If AP_Shared.DefaultSM.DebtAcctID2.Equals("") Then cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtRecAcctID", "")
    End Sub

    ''' <summary>
    ''' Sets the debt date from the payment term's day code. An empty payment text leaves the debt
    ''' date unchanged.
    ''' </summary>
    Private Sub cmbPaymentID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPaymentID.TextChanged
        If iStatus <= 1 Then Exit Sub

        If cmbPaymentID.Text.Equals("") Then Exit Sub
        Select Case cmbPaymentID.GetColumnValue("DebtDayCode")
            ' D1 adds DebtDayValue days, or 0 when that value is missing, so a document on the
            ' 10th with a value of 30 gets a debt date 30 days later. An unknown code copies the
            ' document date.
            Case "D1"
                cldDebtDate.DateTime = cldDocumentDate.DateTime.AddDays(cmbPaymentID.GetColumnValue("DebtDayValue", 0))
            Case "D2"
                ' D2 fixes the day within the document's month. A day past the end of that
                ' month gives the month's last day.
                cldDebtDate.DateTime = New Date(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month, System.Math.Min(CInt(cmbPaymentID.GetColumnValue("DebtDayValue")), Date.DaysInMonth(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month)))
            Case "D3"
                cldDebtDate.DateTime = JS_Date2(cldDocumentDate.DateTime)
            Case Else
                cldDebtDate.DateTime = cldDocumentDate.DateTime
        End Select
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged


        ' While editing, the truck text is rewritten from the selected row's TruckID, and that
        ' row's driver is copied into txtDevDriver.
        If iStatus <= 1 Then Exit Sub
        slkDevTruckID.Text = slkDevTruckID.GetColumnValue("TruckID", "")
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub

#End Region

End Class
