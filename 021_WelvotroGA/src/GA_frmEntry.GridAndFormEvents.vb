' Wires the grid and form events of GA_frmEntry, which has a master list grid, a detail grid of
' debit and credit lines and a VAT grid. Edits in the detail and VAT grids copy related fields
' from the chosen combo row, and amount edits run Calc.CalcAmt under its IsCalculating flag. Most
' edit handlers act only when iStatus is above 1; the list sets iStatus to 0 or 1 from its row
' count, and the master-row and tab handlers reload details only at 1 or below. Button cells open
' dialogs for debt lookup, remarks and object lists, then write the results back into the focused
' row. Option Compare Text makes the Select Case matches on column names case-insensitive.
Option Compare Text

Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_GridView

Imports Welvotro.CL

''' <summary>
''' Nhap Ke Toan Tong Hop
''' </summary>
Partial Public Class GA_frmEntry
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Reacts to one edited detail cell by filling dependent columns or recomputing amounts for
    ''' that row. Each CalcAmt call is wrapped in the Calc.IsCalculating flag, so a CellValueChanged
    ''' raised while a calculation is already running returns early instead of starting a nested
    ''' one.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Edits are handled only when iStatus is above 1; at 0 or 1 the grid is being browsed or
        ' loaded, so no fields are filled.
        If iStatus <= 1 Then Exit Sub
        Dim dr = dgvDetail.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "AccountID", "DebtObjID", "JobID", "CostID", "VatID"
                '-Fill Informtion from Combo
                Dim ComboBox As Welvotro.Libs.JS_ComboX

                ' Only columns whose editor is a JS_ComboX can supply a source row; any other
                ' editor leaves the row untouched.
                ComboBox = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, Welvotro.Libs.JS_ComboX)
                If ComboBox Is Nothing Then Exit Sub

                Dim KeyValue As String = CType(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name), String)
                Dim drC As Object
                drC = ComboBox.GetDataSourceRowByKeyValue(KeyValue)
                ' A key with no matching combo row exits here, so the earlier values of the
                ' dependent columns stay as they were.
                If drC Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    ' A new account makes the previously linked debt and reference meaningless, so
                    ' both are cleared. iAccount is copied because the RefID button later accepts
                    ' only accounts whose iAccount is 2 or 3.
                    Case "AccountID"
                        With dr
                            .Item("DebtID") = ""
                            .Item("RefID") = ""
                            .Item("iAccount") = drC.Item("iAccount")
                        End With
                        Call DetailAddRow()

                    ' Picking a debt object also clears the old debt link and pre-fills the
                    ' invoice name, address, tax code and series from the object, which is the
                    ' same set the VAT grid's object picker fills.
                    Case "DebtObjID"
                        With dr
                            .Item("DebtObjName") = drC.Item("ObjectName1")
                            .Item("DebtID") = ""
                            .Item("RefID") = ""

                            .Item("InvName") = drC.Item("ObjectName1")
                            .Item("InvAddr") = drC.Item("Address1")
                            .Item("InvCode") = drC.Item("TaxCode")
                            .Item("InvSeri") = drC.Item("InvSeri")
                        End With

                    Case "JobID"
                        With dr
                            .Item("JobName1") = drC.Item("JobName1")
                        End With

                    Case "CostID"
                        With dr
                            .Item("CostName1") = drC.Item("CostName1")
                        End With

                    ' The VAT account comes from the VAT code's row before the amounts are
                    ' recomputed with "VatID" as the changed column.
                    Case "VatID"
                        With dr
                            .Item("VatAcctID") = drC.Item("VatAcctID")
                        End With

                        With Calc
                            If .IsCalculating = True Then Exit Sub
                            .IsCalculating = True
                            Call .CalcAmt(dr, e.Column.Name)
                            .IsCalculating = False
                        End With

                End Select

            ' A VND line is forced to rate 1 before recalculation. The side to recompute follows
            ' the amount already present: with Debit 0 and Credit 300, CalcAmt runs on "Credit".
            Case "OrglRate"
                If dr("OrglID").Equals("VND") Then
                    dr("OrglRate") = 1
                End If
                Dim V As Decimal

                V = CType(dgvDetail.GetRowCellValue(e.RowHandle, "Debit"), Decimal)
                If V <> 0 Then
                    '-Recalc Debit
                    With Calc
                        If .IsCalculating = True Then Exit Sub
                        .IsCalculating = True
                        Call .CalcAmt(dr, "Debit")
                        .IsCalculating = False
                    End With
                Else
                    ' Recalc Credit
                    With Calc
                        If .IsCalculating = True Then Exit Sub
                        .IsCalculating = True
                        Call .CalcAmt(dr, "Credit")
                        .IsCalculating = False
                    End With
                End If

            ' Debit and Credit are kept exclusive on a line. Entering Debit 500 on a row with
            ' Credit 200 sets Credit to 0 through the grid, then recomputes from Debit.
            Case "Debit"
                Dim V As Decimal

                V = CType(dgvDetail.GetRowCellValue(e.RowHandle, "Debit"), Decimal)
                If V <> 0 Then dgvDetail.SetRowCellValue(e.RowHandle, "Credit", 0)
                '-Recalc Debit
                With Calc
                    If .IsCalculating = True Then Exit Sub
                    .IsCalculating = True
                    Call .CalcAmt(dr, e.Column.Name)
                    .IsCalculating = False
                End With
                Call DetailAddRow()

            ' Mirror of the Debit case: a nonzero credit clears the debit before CalcAmt runs on
            ' "Credit".
            Case "Credit"
                Dim V As Decimal

                V = CType(dgvDetail.GetRowCellValue(e.RowHandle, "Credit"), Decimal)
                If V <> 0 Then dgvDetail.SetRowCellValue(e.RowHandle, "Debit", 0)
                ' Recalc OrglAmt + BaseAmt
                With Calc
                    If .IsCalculating = True Then Exit Sub
                    .IsCalculating = True
                    Call .CalcAmt(dr, e.Column.Name)
                    .IsCalculating = False
                End With
                Call DetailAddRow()


            Case "OrglAmt", "BaseAmtVat"
                With Calc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcAmt(dr, e.Column.Name)
                    .IsCalculating = False
                End With
        End Select

    End Sub


    ''' <summary>
    ''' Sua Not Sang Not Moi Sau Khi Copy Roi Sua
    ''' </summary>
    Private Sub dgvDetail_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgvDetail.RowCopied
        Dim dr As DataRow = TryCast(sender, DataRow)

        With dr
            .Item("RowID") = ""
            .Item("InvRank") = 0
            .Item("iLocked") = 0
            .EndEdit()
        End With

    End Sub


    ''' <summary>
    ''' Tu Dong Thay Doi Gia Tri In4 Tu Len Dong Nho o Duoi
    ''' </summary>
    Private Sub dgvDetail_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
        ' Focus changes caused while the mouse moves over the grid are ignored. Negative handles,
        ' which the grid uses for group and new-item rows, have no data row to fill from.
        If dgvDetail.MouseMoving Then Exit Sub

        If e.FocusedRowHandle < 0 Then Exit Sub

        Call AutoCellFill()

    End Sub

    ''' <summary>
    ''' Clicking the detail grid while editing runs DetailAddRow, as the Debit, Credit, AccountID
    ''' and RefID paths also do.
    ''' </summary>
    Private Sub dgvDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Exit Sub

        Call DetailAddRow()

    End Sub

    Private Sub dgcDetail_SetAddRow() Handles dgcDetail.SetAddRow
        Call DetailAddRow()
    End Sub

    ''' <summary>
    ''' The RefID button links the line to a debt record; a button in any other column edits that
    ''' column's text as a remark.
    ''' </summary>
    Private Sub dgvDetail_ButtonEditClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvDetail.ButtonEditClick
        Dim dr As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub

        With dgvDetail
            If .FocusedColumn.Name.Equals("RefID") Then '-Balance
                ' The RefID button works only for accounts whose iAccount is 2 or 3, and only
                ' after both the debt object and the account are chosen.
                Dim iAccount As Byte = CType(dr("iAccount"), Byte)
                If Not New Integer() {2, 3}.Contains(iAccount) Then Exit Sub

                Dim DebtObjID As String = CType(dr("DebtObjID"), String)
                Dim DebtObjName As String = CType(dr("DebtObjName"), String)
                Dim AccountID As String = CType(dr("AccountID"), String)

                If DebtObjID.Equals("") Then Exit Sub
                If AccountID.Equals("") Then Exit Sub

                ' The "Plus" button creates a new debt seeded with the document's branch, data
                ' type, memo and date. Any other RefID button searches existing open balances for
                ' the same object and account.
                If e.Button.Tag.Equals("Plus") Then '-Them Moi
                    Dim flv As New AP.AP_frmDebtAdd
                    With flv
                        .MenuAllow = Me.MenuAllow.Clone
                        .BranchID = cmbBranchID.Text
                        .iData = CType(cmbiData.Text, Byte)

                        .DebtObjID = DebtObjID
                        .DebtAcctID = AccountID

                        .InvRemark = txtMemo1.Text
                        .InvDate = cldDocumentDate.DateTime

                        If .ShowDialog = DialogResult.OK Then
                            dr("DebtID") = .DebtID
                            dr("RefID") = .RefID
                            dr("OrglID") = .OrglID

                            dr("OrglRate") = .OrglRate
                            dr("InvNo") = .InvNo
                            dr("InvDate") = .InvDate

                            dr("InvRemark") = .InvRemark
                        End If

                    End With
                    flv.Dispose()

                Else    '-Tim Don Can Tru
                    Dim flB As New AP.AP_frmDebtBal
                    With flB
                        .MenuAllow = Me.MenuAllow.Clone

                        .TransID = Me.MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .iData = CType(cmbiData.Text, Byte)
                        .DebtObjID = DebtObjID      '-Set Condition Debt For List
                        .DebtObjName = DebtObjName      '-Set Condition Debt For List
                        .DebtAcctID = AccountID

                        .RefDate = cldDocumentDate.DateTime
                        .Memo1 = txtMemo1.Text

                        .IsBal = True
                        ' The balance list is filtered by object and account; the chosen balance's
                        ' debt, currency, rate and invoice data are copied into the line.
                        If .ShowDialog Then

                            Dim drS = .SelectedRow
                            If drS Is Nothing Then Exit Sub

                            dr("DebtID") = drS("DebtID")
                            dr("RefID") = drS("RefID")
                            dr("OrglID") = drS("OrglID")

                            dr("OrglRate") = drS("OrglRate")
                            dr("InvNo") = drS("InvNo")
                            dr("InvDate") = drS("InvDate")

                            dr("InvRemark") = drS("InvRemark")

                            ' The sign of BaseBal picks the side. A balance of 1200 with OrglBal
                            ' 50 becomes Credit 1200 and OrglAmt 50; -1200 with -50 becomes Debit
                            ' 1200 and OrglAmt 50. A zero balance leaves the amounts unchanged.
                            If drS("BaseBal") > 0 Then
                                dr("Debit") = 0
                                dr("Credit") = drS("BaseBal")
                                dr("OrglAmt") = drS("OrglBal")
                            ElseIf drS("BaseBal") < 0 Then
                                dr("Debit") = -1 * drS("BaseBal")
                                dr("Credit") = 0
                                dr("OrglAmt") = -1 * drS("OrglBal")
                            End If
                        End If

                    End With

                End If

                ' Committing the row and pushing RefID into the focused editor keep the grid's
                ' displayed cell in step with the row values set directly above.
                With dr
                    .EndEdit()
                End With

                .SetFocusedValue(dr("RefID"))
                Call DetailAddRow()

            Else    '-Remark Cho Dieu Khoan
                ' The remark dialog opens on the focused column's current text. On OK, both the
                ' editor and the data row get the new text.
                Dim flR As New AP.AP_frmRemark
                With flR
                    .Remark = CType(dr(dgvDetail.FocusedColumn.Name), String)
                    If .ShowDialog = DialogResult.OK Then
                        dgvDetail.SetFocusedValue(.Remark)

                        dr(dgvDetail.FocusedColumn.Name) = .Remark
                    End If

                End With

            End If

        End With

    End Sub

    ''' <summary>
    ''' A row whose iLocked exceeds the grid's DeliLocked level cannot open an editor, so locked
    ''' lines stay read-only.
    ''' </summary>
    Private Sub dgvDetail_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        Dim dr As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub

        If dr("iLocked") > dgvDetail.DeliLocked Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Sets up the VAT grid with its saved layout, in-place editing, cell multi-select and no
    ''' sorting. The "V" suffix keys this grid's layout apart from the others under the same menu.
    ''' </summary>
    Private Sub GridVat()
        dgcVat.Dock = DockStyle.Fill

        Dim gdL As New JS_GridLayout
        With gdL
            .GridID = Me.MenuAllow.MenuID & "V"
            .GridView = dgvVat
            .GridLayout()
        End With

        '-Set Grid Options
        With dgvVat
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        '-Combo Vat
        Dim cboV = TryCast(dgvVat.Columns("VatID").ColumnEdit, Welvotro.Libs.JS_ComboX)
        ' The VAT code list shows unlocked codes that are not after-VAT. With IsMergeVat the
        ' filter becomes " WHERE ((IsLocked=0) AND (IsAftVat=0) AND (VatPer=0))". The outer
        ' parenthesis is closed only in one of the two branches, so both must append it.
        Dim cmbVat As New CL_cmbVatList
        With cmbVat
            .ComboX = cboV
            .Where = " WHERE ((IsLocked=0) AND (IsAftVat=0)"
            If SetupAP.IsMergeVat Then
                .Where = .Where & " AND (VatPer=0))"
            Else
                .Where = .Where & ")"
            End If
            .DataLoad()
        End With

        '-Combo ACV
        Dim cboAC = TryCast(dgvVat.Columns("VatAcctID").ColumnEdit, Welvotro.Libs.JS_ComboX)
        ' The VAT account list offers only unlocked, non-parent accounts with iAccount 4.
        Dim cmbAccount As New CL_cmbAccountList
        With cmbAccount
            .ComboX = cboAC
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=4))"
            .DataLoad()
        End With

        ' Invoice series are typed in upper case.
        Dim ud As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        With ud
            .CharacterCasing = CharacterCasing.Upper
        End With
        dgvVat.Columns("InvSeri").ColumnEdit = ud

    End Sub

    ''' <summary>
    ''' Keeps the VAT grid's derived columns current while editing: a VAT code fills its account,
    ''' and either amount refreshes the total.
    ''' </summary>
    Private Sub dgvVat_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvVat.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim dr = dgvVat.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "VatID"
                '-Fill Informtion from Combo
                Dim ComboBox As Welvotro.Libs.JS_ComboX
                ComboBox = TryCast(dgvVat.Columns(e.Column.Name).ColumnEdit, Welvotro.Libs.JS_ComboX)
                If ComboBox Is Nothing Then Exit Sub

                Dim KeyValue As String = CType(dgvVat.GetRowCellValue(e.RowHandle, e.Column.Name), String)

                Dim drC As Object
                drC = ComboBox.GetDataSourceRowByKeyValue(KeyValue)
                If drC Is Nothing Then Exit Sub

                With dr
                    .Item("VatAcctID") = drC.Item("VatAcctID")

                End With

            ' Total after VAT is the sum of the two parts, so 1000 before VAT plus 100 VAT gives
            ' 1100.
            Case "BaseAmtBefVat", "BaseAmtVat"
                With dr
                    .Item("BaseAmtAftVat") = .Item("BaseAmtBefVat") + .Item("BaseAmtVat")
                End With

        End Select

    End Sub

    ''' <summary>
    ''' InvRemark opens the remark editor. Any other button opens a single-select "CLO" list, and
    ''' the picked entry is looked up in cmbObjectID to fill the invoice name, address, tax code and
    ''' series.
    ''' </summary>
    Private Sub dgvVat_ButtonEditClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvVat.ButtonEditClick
        Dim dr As DataRow = dgvVat.GetDataRow(dgvVat.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub

        With dgvVat
            If .FocusedColumn.Name.Equals("InvRemark") Then
                Dim flR As New AP.AP_frmRemark
                With flR
                    .Remark = CType(dr(dgvVat.FocusedColumn.Name), String)
                    If .ShowDialog = DialogResult.OK Then
                        dgvVat.SetFocusedValue(.Remark)

                        dr(dgvVat.FocusedColumn.Name) = .Remark
                    End If

                End With
            Else
                Dim client As New AP.CZ_clsPrintListed
                With client
                    .SessionID = JS_NewID()
                    .MenuID = Me.MenuAllow.MenuID
                    .ListID = "CLO"
                    .FilterID = "CLO"
                    .Except = ""
                End With

                Dim frl As New AP.AP_frmPrintListed
                With frl
                    .Listed = client
                    .Listed.IsMultiSelect = False

                    If .ShowDialog = DialogResult.OK Then
                        ' An empty EntryID, or one not found in cmbObjectID, leaves the row
                        ' unchanged.
                        If Not (.EntryID.Equals("")) Then
                            Dim Dtr = cmbObjectID.ItemRow(.EntryID)
                            If Not Dtr Is Nothing Then
                                With dr
                                    .Item("InvName") = Dtr("ObjectName1")
                                    .Item("InvAddr") = Dtr("Address1")
                                    .Item("InvCode") = Dtr("TaxCode")
                                    .Item("InvSeri") = Dtr("InvSeri")
                                End With
                            End If

                        End If
                    End If
                End With
            End If
        End With
    End Sub

    Private Sub Me_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        '-Thrill for new Entry's Guid
        Thrilldown()

    End Sub

    ''' <summary>
    ''' F8 sends focus to column 1 of the detail grid, the same jump that Enter or Tab makes from
    ''' txtMemo2.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                dgvDetail.IsEnterFocus = True
                dgvDetail.SetFocusCol = 1
                dgcDetail.SetFocus()
        End Select

    End Sub

    ''' <summary>
    ''' Each tab page is selected once, from last to first, so every grid gets shown once and the
    ''' first page ends up selected. Showing and hiding the flyout once does the same for
    ''' FlyoutPanel.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        '-Fill All Gridview
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next

        For i = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next

        '-Excute Flyout To Avoid Shadow
        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()

    End Sub

    ''' <summary>
    ''' Order matters here: the menu's Trans options are fetched before List receives them, and the
    ''' grids are built before the combos are loaded and the data is bound.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-Load Options
        JS_ActionBar1.Info.Trans.DataGet(Me.MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        Call EntryBarLoad()
        Call GridList()
        Call GridDetail()
        Call GridVat()

        Call ComboLoad()
        Call FindBarLoad()
        Call DataBind()

        '-Hide Guid Field
        txtMRowID.Width = 0
        txtSysID.Width = 0

        '-Add Copy Item
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

    End Sub

    ''' <summary>
    ''' A change of the current master row reloads its details, but only while not editing and only
    ''' when the document page is visible. btnAutoID is enabled only at iStatus 1.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub

        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        '-Update Grid Cmd
        btnAutoID.Enabled = (iStatus = 1)
        Call DetailLoad(False)
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab
                '-Focus To Detail List Or Add Row Invoice
                '-Change For User Type
                dgvDetail.IsEnterFocus = True
                dgvDetail.SetFocusCol = 1
                dgcDetail.SetFocus()
        End Select

    End Sub

    ''' <summary>
    ''' The list filter applies on the list page only while not editing. Opening the document page
    ''' turns it off and reloads the details unless an edit is in progress.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name '-Master List
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name       '-Entry Entry
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                Call DetailLoad(False)

        End Select

    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A list with rows gives iStatus 1 and an empty list gives 0, which keeps the edit-only
        ' handlers inactive.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc

    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        '-Call Find Text Part
        Call DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub cmbObjectID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub
    ''' <summary>
    ''' After the object list refreshes during editing, the detail grid's DebtObjID combo is
    ''' reloaded so it offers the same objects.
    ''' </summary>
    Private Sub cmbObjectID_AftRefresh() Handles cmbObjectID.AftRefresh
        If iStatus <= 1 Then Exit Sub

        Dim cbo = TryCast(dgvDetail.Columns("DebtObjID").ColumnEdit, Welvotro.Libs.JS_ComboX)
        cbo.ReLoad()
    End Sub

    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

End Class
