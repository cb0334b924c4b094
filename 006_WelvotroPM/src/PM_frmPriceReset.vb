' Lets the user reload and reprice PO, PI or PT lines for a chosen branch, period and object, then
' write the new unit costs back. Add validates the filters and fills the grid through DetailLoad.
' Edit runs CalcAmt over every row and checks the rows that can be repriced. Save stages each
' checked row under one fresh SessionID, then Post applies that session and the grid is reloaded.
' IsChanged ties these steps together: once any filter text changes, Edit and Save do nothing
' until Add reloads the grid.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Public Class PM_frmPriceReset : Inherits Libs.JS_Form
    Private Property SessionID As String

    Private Property DetailData As New DataTable

    ''' <summary>
    ''' A single calculator serves every row, and its IsCalculating flag stops a second CalcAmt from
    ''' starting while one is still running.
    ''' </summary>
    Private Property Calc As New PM_Calc(False)
    ''' <summary>
    ''' This is set by ComboChanged and cleared only by DetailLoad, so the shown rows always match
    ''' the filters before they can be edited or saved.
    ''' </summary>
    Private Property IsChanged As Boolean = False
    ''' <summary>
    ''' DetailSave(_Row) sets this flag. The save loop and ClickSave read it to stop early and to
    ''' skip Post.
    ''' </summary>
    Private Property IsSaveFailed As Boolean = False
    Private Sub IniForm()
        Dim _Layout As New Libs.JS_GridLayout
        With _Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            .OptionsCustomization.AllowSort = True
            ' When the setup lock is on, CostUM stays editable only if MenuAllow.IsRL is true.
            If AP_Shared.SetupPM.IsLockPPM Then
                .Columns("CostUM").OptionsColumn.AllowEdit = MenuAllow.IsRL
            End If
        End With

        Dim _Branch As New CL.AD_cmbBranchList
        With _Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim _Period As New CL.AD_cmbPeriodList
        With _Period
            .Combo = cmbPeriodID
            .iRange = 1
            .iPeriodic = 1
            .DataLoad()
        End With
        Dim _Trans As New CL.AD_cmbTransList
        With _Trans
            .Combo = cmbTransID
            ' The transaction combo is limited to the three types this screen handles.
            .Where = " WHERE (TransID IN ('PO','PI','PT'))"
            .DataLoad()
        End With
        ' Only admins can include closed entries in the load.
        chkIsClosed.Enabled = JS_IsAdmin
        cmbBranchID.Text = JS_BranchID
        cmbPeriodID.Text = JS_PeriodID
        cmbTransID.Text = "PI"
    End Sub
    ''' <summary>
    ''' The function returns True only when none of the four controls reports a validation error.
    ''' Or, unlike OrElse, evaluates all four, so every faulty control gets marked at once.
    ''' </summary>
    Private Function BefRun() As Boolean
        BefRun = False
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        If JS_ErrorValidate(cmbPeriodID) Or
           JS_ErrorValidate(txtObjectID) Or
           JS_ErrorValidate(cmbTransID) Or
              JS_ErrorValidate(cmbBranchID) Then
        Else
            BefRun = True
        End If

        If Not BefRun Then Call AP_ShowAlertPanel("Dữ liệu khai báo chưa đủ")
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call IniForm()
        iStatus = 1
        ' Edit and Save stay off until DetailLoad finds rows.
        JS_ActionBar1.EditEnable = False
        JS_ActionBar1.SaveEnable = False
        ' These handlers are attached after IniForm has set the default texts, so those defaults
        ' do not count as a change.
        AddHandler cmbBranchID.TextChanged, AddressOf ComboChanged
        AddHandler txtObjectID.TextChanged, AddressOf ComboChanged
        AddHandler cmbPeriodID.TextChanged, AddressOf ComboChanged
        AddHandler cmbTransID.TextChanged, AddressOf ComboChanged
    End Sub

    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        Dim _Detail As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "CostUM"
                Call CalcAmt(_Detail)
                ' Save is enabled only when the new cost is positive, which matches the zero-cost
                ' rows that the save loop leaves out.
                If e.Value > 0 Then JS_ActionBar1.SaveEnable = True
        End Select

    End Sub

    Private Sub ComboChanged(sender As Object, e As EventArgs)
        IsChanged = True
    End Sub

    Private Sub txtObjectID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtObjectID.ButtonClick
        With New AP_frmPrintList
            .Listed.SessionID = JS_NewID()
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' The picker shows only vendors that are not locked, and an empty selection leaves the
            ' text box unchanged.
            .Listed.Except = "(IsLocked=0) AND (IsVendor=1)"
            .Listed.IsMultiSelect = False
            If .ShowDialog() = DialogResult.OK Then
                If Not .EntryID.Equals("") Then txtObjectID.Text = .EntryID
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefRun() Then Exit Sub

        Call DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If IsChanged Then Exit Sub
        Call CalcAmt()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Staging comes first, because Post applies only the rows saved under the current
        ' SessionID. Post is skipped if any row failed, and the reload and success message happen
        ' only when Post succeeds.
        If IsChanged Then Exit Sub
        Call DetailSave()
        If IsSaveFailed Then Exit Sub

        If Not Post() Then Exit Sub
        Call DetailLoad()
        JS_ActionBar1.MsgSet = "Đã lưu dữ liệu thành công."
    End Sub
    Private Sub DetailLoad()
        IsChanged = False
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceReset_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@PeriodID", cmbPeriodID.Text)
            .SqlParaAdd("@BranchID", cmbBranchID.Text)
            .SqlParaAdd("@ObjectID", txtObjectID.Text)
            .SqlParaAdd("@IsClosed", chkIsClosed.Checked)
            DetailData = .ReturnDataTable()
        End With

        dgcDetail.DataSource = DetailData
        ' Turning MultiSelect off hides the check boxes after a load. CalcAmt turns it back on.
        dgvDetail.OptionsSelection.MultiSelect = False
        JS_ActionBar1.EditEnable = (DetailData.Rows.Count > 0)
        JS_ActionBar1.SaveEnable = False
    End Sub
    Private Sub DetailSave()
        ' Each save gets a new SessionID, so rows staged by an earlier attempt are not posted
        ' again.
        SessionID = JS_NewID()
        IsSaveFailed = False
        Dim _Detail As DataRow
        For _hand As Integer = 0 To dgvDetail.SelectedRowsCount - 1
            _Detail = dgvDetail.GetDataRow(dgvDetail.GetSelectedRows()(_hand))
            ' Rows that need no write are skipped. For example, CostUM1=100 and CostUM=100 is
            ' skipped as equal, CostUM1=100 and CostUM=0 is skipped, and CostUM1=0 and CostUM=120
            ' is saved.
            If _Detail("CostUM1") = _Detail("CostUM") Then Continue For
            If _Detail("CostUM1") <> 0 AndAlso _Detail("CostUM") = 0 Then Continue For
            Call DetailSave(_Detail)
            ' The loop stops at the first failure. Rows already sent stay staged under this
            ' session but are never posted.
            If IsSaveFailed Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Sends the row's RowID, its new CostUM and the eight amount columns that CalcAmt(_Row)
    ''' recomputed.
    ''' </summary>
    Private Sub DetailSave(_Row As Object)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceReset_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@RowID", _Row("RowID"))
            .SqlParaAdd("@CostUM", _Row("CostUM"))
            .SqlParaAdd("@OrglAmt", _Row("OrglAmt"))
            .SqlParaAdd("@BaseAmt", _Row("BaseAmt"))
            .SqlParaAdd("@OrglAmtDis", _Row("OrglAmtDis"))
            .SqlParaAdd("@BaseAmtDis", _Row("BaseAmtDis"))
            .SqlParaAdd("@OrglAmtBefVat", _Row("OrglAmtBefVat"))
            .SqlParaAdd("@BaseAmtBefVat", _Row("BaseAmtBefVat"))
            .SqlParaAdd("@OrglAmtVat", _Row("OrglAmtVat"))
            .SqlParaAdd("@BaseAmtVat", _Row("BaseAmtVat"))
            If Not .ExecNonTrans() Then IsSaveFailed = True
        End With
    End Sub
    Private Function Post() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceReset_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@PeriodID", cmbPeriodID.Text)
            Post = .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Walks every grid row handle. A row whose cost is unchanged or zero gets a cell error and is
    ''' left unchecked; every other row is checked and recalculated.
    ''' </summary>
    Private Sub CalcAmt()
        dgvDetail.OptionsSelection.MultiSelect = True
        Dim _Row As DataRow
        For _hand As Integer = 0 To dgvDetail.RowCount - 1
            _Row = dgvDetail.GetDataRow(_hand)
            If _Row("CostUM1") = _Row("CostUM") Then
                _Row.SetColumnError("CostUM", "Giá không thay đổi.")
                _Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            ElseIf _Row("CostUM") = 0 Then
                _Row.SetColumnError("CostUM", "Không tìm thấy chính sách giá.")
                _Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Else
                dgvDetail.SelectRow(_hand)
                Call CalcAmt(_Row)
            End If
        Next
        ' Save stays enabled only if at least one row passed the checks.
        JS_ActionBar1.SaveEnable = (dgvDetail.SelectedRowsCount > 0)
    End Sub
    Private Sub CalcAmt(_Row As DataRow)
        With Calc
            If .IsCalculating Then Exit Sub
            .IsCalculating = True
            ' The calculator takes OrglID and OrglRate from the row before recomputing the
            ' amounts, with CostUM as the changed column.
            .OrglCalc.OrglID = _Row("OrglID")
            .OrglCalc.OrglRate = _Row("OrglRate")
            .CalcAmt(_Row, "CostUM")
            .IsCalculating = False
        End With
    End Sub
End Class
