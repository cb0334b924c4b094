' Adjusts the remaining material balance of a production order. The user picks an order ID, and
' the form loads that order's items with their booked balances into an editable grid. The user
' then enters stock-take figures, and each row's adjustment is recomputed as balance minus
' stock-take. MOLoad fills the shared MM_clsMaterialClear instance and binds both the grid and the
' unit fields to its ItemBind source, while BefSave checks the header and reconciles the document
' date with the order's nearest import/export slip. Saving runs in a fixed order through the item
' save, the GA_clsEntryDev save under the same SessionID and the final ListSave. iStatus, which
' Reset sets to 2, gates the grid recalculation, and Option Compare Text makes the file's string
' comparisons case-insensitive, including the column-name Select Case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.HR
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class MM_frmMaterialClear
    Inherits JS_Form
    ''' <summary>
    ''' One instance is reused across loads and saves; it carries the order's header values and item
    ''' rows (ItemBind and ItemData), so the grid, the bound fields and the save path all work on
    ''' the same data.
    ''' </summary>
    Private Property List As New MM_clsMaterialClear
    ''' <summary>
    ''' Second save stage, linked to the item save through the SessionID copied from List.
    ''' </summary>
    Private Property Dev As New GA_clsEntryDev
    ''' <summary>
    ''' Converts quantities between the three units of measure on a grid row; its IsCalculating flag
    ''' guards dgvDetail_CellValueChanged against re-entry.
    ''' </summary>
    Private Property QtyCalc As New AP_QtyCalc

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the grid layout for this menu and fills every lookup editor; Me_Load calls it once,
    ''' before Reset.
    ''' </summary>
    Private Sub Grid()
        '-----------------------------------------------------------
        dgcDetail.Dock = DockStyle.Fill
        Dim oGridLayout As New JS_GridLayout : With oGridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .GridLayout()
        End With
        '-----------------------------------------------------------
        Dim cmbOffAcctID As JS_ComboX = TryCast(dgvDetail.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        ' Offset accounts are limited to unlocked leaf accounts whose code starts with 621.
        Dim cmbOffAcctID1 As New CL_cmbAccountList : With cmbOffAcctID1
            .ComboX = cmbOffAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '621%'))"
            .DataLoad()
        End With
        '-----------------------------------------------------------
        Dim cmbProjID As JS_ComboX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_ComboX)
        Dim cmbProjID1 As New CL_cmbProjectList : With cmbProjID1
            .ComboX = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '-----------------------------------------------------------
        Dim cmbJobID As JS_ComboX = TryCast(dgvDetail.Columns("JobID").ColumnEdit, JS_ComboX)
        '-----------------------------------------------------------
        Dim odtCmb As New CL_cmbJobList : With odtCmb
            .ComboX = cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '-----------------------------------------------------------
        Dim cmbCostID As JS_ComboX = TryCast(dgvDetail.Columns("CostID").ColumnEdit, JS_ComboX)
        ''-----------------------------------------------------------
        Dim odtCommon As New CL_cmbCostList : With odtCommon
            .ComboX = cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '-----------------------------------------------------------
        Dim oBranchList As New AD_cmbBranchList
        ' The branch list is filtered by this menu's permissions, with iMRP set to 1.
        With oBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '------------------------------------------------------------------------
        Dim oIEModeIDList As New CL_cmbItemIEMode : With oIEModeIDList
            .Combo = cmbIEModeID
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=2) AND (I.TransID='IE'))"
            .DataLoad()
        End With
        Dim cmbiData As New AP_cmbSystemList
        With cmbiData
            .Combo = Me.cmbiData
            .FilterID = "iData"
            .DataLoad()
            .RowRemove(2)
        End With
        '------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Binds the item header fields to List.ItemBind so they show the record that is current in
    ''' that source. Only txtItemID is checked because all five bindings are added together, and
    ''' binding the same property twice throws, so repeated MOLoad calls must skip this.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        '--------------------------------------------------------------------
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        '--------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Copies the status, menu ID, branch and date into the action bar's info, so ActionBarGet
    ''' works with the values on screen at that moment.
    ''' </summary>
    Private Sub SetActionBar()
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = ""
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Returns the form to a fresh entry: iStatus 2 enables grid recalculation, the header defaults
    ''' come from the current branch and date, and the grid accepts edits but no added or deleted
    ''' rows. Save stays disabled until MOLoad finds rows.
    ''' </summary>
    Private Sub Reset()
        Me.iStatus = 2
        cmbBranchID.Text = JS_BranchID
        cmbiData.Text = "1"
        cldDocumentDate.DateTime = JS_CurrentDate
        '-------------------------------------------
        txtMemo1.Text = ""
        txtMemo2.Text = ""
        txtMOID.Text = ""
        '-------------------------------------------------------
        With dgvDetail
            .OptionsBehavior.ReadOnly = False
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        '--------------------------------------------------------------------------------
        With JS_ActionBar1
            .AddEnable = MenuAllow.IsAdd
            .SaveEnable = False
            .CloseEnable = True
        End With
        btnClear.Enabled = MenuAllow.IsAdd
        CanClose = True
        txtMOID.Focus()
    End Sub

    ''' <summary>
    ''' Loads the order typed in txtMOID: MOID_Get fetches it for the current document date,
    ''' ItemCalc computes the item rows, and then the header fields and the grid are filled from
    ''' List. Every caller runs BefSave(1) first, so the date has already been reconciled with the
    ''' order.
    ''' </summary>
    Private Sub MOLoad()
        With List
            .DocumentDate = cldDocumentDate.DateTime
            .MOID = txtMOID.Text
            .MOID_Get()
            .ItemCalc()
            ItemBind()

            txtObjectID.Text = .ObjectID
            txtObjectName.Text = .ObjectName
            cmbBranchID.Text = .BranchID
            txtMemo1.Text = "Điều chỉnh số dư nguyên liệu: " & .MOID
            txtMemo2.Text = .MOID
            dgcDetail.DataSource = .ItemBind
        End With
        ' Save is offered only when the order produced at least one row.
        JS_ActionBar1.SaveEnable = (dgvDetail.RowCount > 0)
    End Sub

    ''' <summary>
    ''' Validates before a load (iStep 1) or a save (0). Step 1 checks the selectors and the order
    ''' ID and reconciles the document date with MOCheck. The full step adds the header fields,
    ''' requires rows, runs IsCheckDetail and assigns the document number. IsError only accumulates,
    ''' so one failure keeps it True.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ActionBar1.MsgClear()
        '----------------------------------------------------------------
        JS_Common.JS_ErrorPro.Clear()
        Dim IsError As Boolean = False
        IsError = IsError Or JS_ErrorValidate(cmbiData, "")
        IsError = IsError Or JS_ErrorValidate(cmbIEModeID, "")
        IsError = IsError Or JS_ErrorValidate(txtMOID, "")
        If IsError = True Then Return False
        '----------------------------------------------------------------------------
        With List
            .DocumentDate = cldDocumentDate.DateTime
            .MOID = txtMOID.Text
        End With
        Dim odrCheck As DataRow = List.MOCheck
        ' If MOCheck returns no row, both steps stop here without a message.
        If odrCheck Is Nothing Then Return False
        '-------------------------------------------------------------------------------
        Select Case odrCheck.Item("iDate")
            Case Is > 0
                Dim sMsg As String = "Đơn/lệnh này có phiếu Nhập/Xuất gần mhất vào ngày: " & odrCheck.Item("NearDate").ToShortDateString & ControlChars.CrLf _
                & "Anh/Chị NÊN điều chỉnh số dư NL tại thời điểm ngày: " & odrCheck.Item("NearDate").ToShortDateString & ControlChars.CrLf & "Hoặc ngày điều chỉnh là ngày cuối tháng: " & JS_Date2(odrCheck.Item("NearDate"))
                If JS_MsgBox(sMsg & vbCrLf & "Anh/Chị có muốn thay đổi không?", MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Default) = DialogResult.Yes Then
                    cldDocumentDate.DateTime = CType(odrCheck.Item("NearDate"), Date)
                End If
            Case Is < 0
                Dim sMsg As String = "Đơn/lệnh này có phiếu Nhập/Xuất sau ngày: " & cldDocumentDate.DateTime.ToShortDateString & ControlChars.CrLf _
                & "Anh/Chị không nên điều chỉnh số dư NL tại thời điểm: " & cldDocumentDate.DateTime.ToShortDateString & ControlChars.CrLf & "NÊN điều chỉnh số dư NL tại thời điểm: " & odrCheck.Item("NearDate").ToShortDateString
                If JS_MsgBox(sMsg & vbCrLf & "Anh/Chị có muốn thay đổi không?", MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Default) = DialogResult.Yes Then
                    cldDocumentDate.DateTime = CType(odrCheck.Item("NearDate"), Date)
                End If
        End Select
        ' Re-applied because the user may have just moved the date.
        List.DocumentDate = cldDocumentDate.DateTime

        If iStep = 1 Then Return True
        '-------------------------------------------------------------------------------
        IsError = IsError Or JS_ErrorValidate(txtObjectID, "")
        IsError = IsError Or JS_ErrorValidate(txtMemo1, "")
        IsError = IsError Or JS_ErrorValidate(cmbBranchID, "")
        If IsError = True Then Return False
        '----------------
        txtMemo2.Focus()

        If dgvDetail.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
            JS_Common.JS_Msg.Msg2 = "Please input detail data"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        '-------------------------------------------------------------------
        If IsCheckDetail() = False Then Return False
        '---------------
        List.SetAutoID()
        ' SetAutoID produces the document number, which is then validated like the other required
        ' fields before the save can go on.
        txtDocumentID.Text = List.DocumentID
        IsError = IsError Or JS_ErrorValidate(txtDocumentID, "")
        If IsError = True Then Return False
        '----------------------------------------------------------------------------
        Return True
    End Function

    ''' <summary>
    ''' Checks the rows before saving. AcceptChanges commits the pending edits, then each row's
    ''' errors are cleared and rebuilt; a missing offset account marks the cell and reveals the
    ''' OffAcctID column. bIsError becomes True once any row has a non-zero quantity adjustment in
    ''' any unit, and cost-only changes do not count. The result is False if any row has an error or
    ''' no row has a quantity to adjust.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bIsError As Boolean = False
        IsCheckDetail = True
        dgvDetail.ErrorReset()
        List.ItemData.AcceptChanges()
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If (.Rows(i).Item("QtyUM1") <> 0) OrElse (.Rows(i).Item("QtyUM2") <> 0) OrElse (.Rows(i).Item("QtyUM3") <> 0) Then bIsError = True

                If .Rows(i).Item("OffAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("OffAcctID").Visible = True
                End If
                If .Rows(i).HasErrors = True Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors = True Then IsCheckDetail = False
        End With
        If bIsError = False Then
            JS_Common.JS_Msg.Msg1 = "Không có mặt hàng nào có số lượng điều chỉnh cả."
            JS_Common.JS_Msg.Msg2 = "No item have quantity need adjust."
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            IsCheckDetail = False
        End If
    End Function

    ''' <summary>
    ''' Add reloads the order after the step-1 check, the same as pressing Enter in txtMOID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If BefSave(1) = False Then Exit Sub
        MOLoad()
    End Sub

    ''' <summary>
    ''' Header values go into List before BefSave(0), which may still move the date and then sets it
    ''' again. Each stage must succeed before the next runs: ItemSave, ItemErrors, Dev.DataSave
    ''' under the same SessionID, then ListSave. The form is reset and the rows cleared only when
    ''' ListSave returns True.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            .SessionID = JS_NewID()
            .DocumentDate = cldDocumentDate.DateTime
            .BranchID = cmbBranchID.Text
            .iData = CType(cmbiData.EditValue, Byte)
            .IEModeID = cmbIEModeID.Text
            .Memo1 = txtMemo1.Text
            .Memo2 = txtMemo2.Text

            If BefSave(0) = False Then Exit Sub
            If .ItemSave() = False Then Exit Sub
            If .ItemErrors() = True Then Exit Sub
        End With

        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .iSave = iStatus
            .MRowID = ""
            If .DataSave() = False Then Exit Sub
        End With

        With List
            If .ListSave() = True Then
                Reset()
                List.ItemData.Rows.Clear()
                JS_ShowAlert(Me, "Đã tạo phiếu vét nguyên liệu thành công.", "Thông báo . . .")
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Grid()
        Reset()
    End Sub
    ''' <summary>
    ''' Shows the CodeName column of the selected entry beside the combo.
    ''' </summary>
    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbIEModeID_TextChanged(sender As Object, e As EventArgs) Handles cmbIEModeID.TextChanged
        txtIEModeName.Text = cmbIEModeID.GetColumnValue("IEModeName1")
    End Sub

    ''' <summary>
    ''' Opens the single-select order picker. An empty selection leaves txtMOID unchanged, and the
    ''' order is not loaded until Enter or Add is pressed.
    ''' </summary>
    Private Sub txtMOID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        Dim oPrintList As New AP_frmPrintListed : With oPrintList
            With .Listed
                .SessionID = JS_NewID()
                .MenuID = MenuAllow.MenuID
                .ListID = "MO"
                .FilterID = "MO"
                .Except = ""
                .IsMultiSelect = False
            End With
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If .EntryID.Equals("") = False Then txtMOID.Text = .EntryID
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enter loads the order after the same step-1 check as Add.
    ''' </summary>
    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If BefSave(1) = False Then Exit Sub
        MOLoad()
    End Sub

    ''' <summary>
    ''' Loads the order, then sets every row's stock-take quantity and cost to zero; through
    ''' dgvDetail_CellValueChanged, each row's adjustment then becomes its whole booked balance.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        If BefSave(1) = False Then Exit Sub
        MOLoad()
        For i As Integer = 0 To dgvDetail.RowCount - 1
            dgvDetail.SetRowCellValue(i, "QtyUM1ST", 0)
            dgvDetail.SetRowCellValue(i, "CostAmtST", 0)
        Next
    End Sub

    ''' <summary>
    ''' Recomputes a row's adjustment when a stock-take column changes, and only while iStatus is
    ''' above 1.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim oRow As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "QtyUM1ST", "QtyUM2ST", "QtyUM3ST"
                With QtyCalc
                    ' CalcQty fills the other two unit columns, and the flag stops the changes it
                    ' makes from starting a second calculation.
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .QtyUM1 = "QtyUM1ST"
                    .QtyUM2 = "QtyUM2ST"
                    .QtyUM3 = "QtyUM3ST"
                    .CalcQty(oRow, e.Column.Name)
                    .IsCalculating = False
                End With
                With oRow
                    ' Adjustment equals booked balance minus stock-take in each unit: with
                    ' QtyUM1BA 10 and QtyUM1ST 4, QtyUM1 is 6.
                    .Item("QtyUM1") = .Item("QtyUM1BA") - .Item("QtyUM1ST")
                    .Item("QtyUM2") = .Item("QtyUM2BA") - .Item("QtyUM2ST")
                    .Item("QtyUM3") = .Item("QtyUM3BA") - .Item("QtyUM3ST")
                    ' A zero first-unit stock-take makes each unit's adjustment the whole balance,
                    ' whatever the other ST columns hold.
                    If .Item("QtyUM1ST") = 0 Then
                        .Item("QtyUM1") = .Item("QtyUM1BA")
                        .Item("QtyUM2") = .Item("QtyUM2BA")
                        .Item("QtyUM3") = .Item("QtyUM3BA")
                    End If
                End With
            ' Cost follows the same rule: CostAmtBA 500 and CostAmtST 200 give a CostAmt of 300.
            Case "CostAmtST"
                With oRow
                    .Item("CostAmt") = .Item("CostAmtBA") - .Item("CostAmtST")
                End With
        End Select
    End Sub
End Class
