' Lets a user load order lines for a branch, period, vendor and transaction type (OO, OF or OT),
' revise their CostOM prices and write the revised prices back. Add validates the filters and
' loads rows through OM_spPriceReset_Get. Edit checks every row, selects those whose price changed
' to a nonzero value and recalculates their amounts. Save sends each selected changed row under
' one new SessionID, then posts that session with OM_spPriceReset_Set and reloads. Any filter edit
' after a load sets IsChanged, and while it is set Edit and Save do nothing until Add reloads.
Option Compare Text

Public Class OM_frmPriceReset
    Inherits Libs.JS_Form

    Private Property SessionID As String
    Private Property DetailData As New DataTable
    ''' <summary>
    ''' Shared amount calculator; its IsCalculating flag is the re-entry guard in CalcAmt(row).
    ''' </summary>
    Private Property Calc As New OM_Calc(False)

    ''' <summary>
    ''' Set by any filter text change and cleared only by DetailLoad, so rows are never saved or
    ''' posted with filter values other than the ones they were loaded with.
    ''' </summary>
    Private Property IsChanged As Boolean = False
    ''' <summary>
    ''' Set when any row save in the current Save fails, which stops Post for that session.
    ''' </summary>
    Private Property SaveFailed As Boolean = False

    Private Sub IniForm()
        Dim GridLayout As New Libs.JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvDetail}
        GridLayout.Layout()
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsCustomization.AllowSort = True
        End With
        ' Branches are limited to unlocked ones, and transactions to the three types this form
        ' handles, with OF chosen as the default below.
        Dim cmbBranch As New CL.AD_cmbBranchList With {.MenuID = MenuAllow.MenuID, .Combo = cmbBranchID, .IsAllow = True, .Where = " WHERE (IsLocked=0)"}
        cmbBranch.DataLoad()
        Dim cmbPeriod As New CL.AD_cmbPeriodList With {.Combo = cmbPeriodID, .iRange = 1, .iPeriodic = 1}
        cmbPeriod.DataLoad()
        Dim cmbTransM As New CL.AD_cmbTransList With {.Combo = cmbTransID, .Where = " WHERE (TransID IN ('OO','OF','OT'))"}
        cmbTransM.DataLoad()
        ' Only admins can change chkIsClosed, which DetailLoad passes as @IsClosed.
        chkIsClosed.Enabled = Libs.JS_Common.JS_IsAdmin
        cmbBranchID.Text = Libs.JS_Common.JS_BranchID
        cmbPeriodID.Text = Libs.JS_Common.JS_PeriodID
        cmbTransID.Text = "OF"
    End Sub

    Private Function BefRun() As Boolean
        Dim bRunning As Boolean = False
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        ' Any of the four JS_ErrorValidate calls returning True blocks the load; Or, unlike
        ' OrElse, makes all four calls instead of stopping at the first.
        If Not (Libs.JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Or Libs.JS_Funs.JS_ErrorValidate(txtObjectID, "") Or Libs.JS_Funs.JS_ErrorValidate(cmbTransID, "") Or Libs.JS_Funs.JS_ErrorValidate(cmbBranchID, "")) Then
            bRunning = True
        End If
        If Not bRunning Then AP.Func.AP_ShowAlertPanel("Dữ liệu khai báo chưa đủ")
        Return bRunning
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        IniForm()
        iStatus = 1
        JS_ActionBar1.EditEnable = False
        JS_ActionBar1.SaveEnable = False
        ' Handlers are attached after IniForm sets the default texts, so those defaults do not set
        ' IsChanged.
        AddHandler cmbBranchID.TextChanged, AddressOf ComboChanged
        AddHandler txtObjectID.TextChanged, AddressOf ComboChanged
        AddHandler cmbPeriodID.TextChanged, AddressOf ComboChanged
        AddHandler cmbTransID.TextChanged, AddressOf ComboChanged
    End Sub

    Private Sub dgvDetail_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Option Compare Text makes this match on the column name case-insensitive.
        Select Case e.Column.Name
            Case "CostOM"
                Dim drw As DataRow = dgvDetail.GetDataRow(e.RowHandle)
                ' Tự động qui đổi tiền
                CalcAmt(drw)
        End Select
    End Sub

    Private Sub ComboChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsChanged = True
    End Sub

    Private Sub txtObjectID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtObjectID.ButtonClick
        Dim frm As New AP.AP_frmPrintList
        With frm
            .Listed.SessionID = Libs.JS_Funs.JS_NewID()
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsLocked=0) AND (IsVendor=1)"
            .Listed.IsMultiSelect = False
            If .ShowDialog = DialogResult.OK Then
                ' An empty EntryID leaves the current vendor code in place.
                If Not .EntryID.Equals("") Then
                    txtObjectID.Text = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefRun() Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If IsChanged Then
            Exit Sub
        End If
        CalcAmt()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If IsChanged Then
            Exit Sub
        End If
        DetailSave()
        If SaveFailed Then Exit Sub
        If Post() Then
            DetailLoad()
            JS_ActionBar1.MsgSet = "Đã lưu dữ liệu thành công."
        End If
    End Sub

#Region "SQL Command"

    Private Sub DetailLoad()
        IsChanged = False
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spPriceReset_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@PeriodID", cmbPeriodID.Text)
            .SqlParaAdd("@BranchID", cmbBranchID.Text)
            .SqlParaAdd("@ObjectID", txtObjectID.Text)
            .SqlParaAdd("@IsClosed", chkIsClosed.Checked)
            DetailData = .ReturnDataTable
        End With
        dgcDetail.DataSource = DetailData
        ' Checkbox selection stays off after a load until Edit turns it back on.
        dgvDetail.OptionsSelection.MultiSelect = False
        JS_ActionBar1.EditEnable = DetailData.Rows.Count > 0
        JS_ActionBar1.SaveEnable = False
    End Sub

    Private Sub DetailSave()
        SessionID = Libs.JS_Funs.JS_NewID
        SaveFailed = False
        Dim Row As DataRow
        ' Only checked rows are sent. Example: CostOM1 100 with CostOM 100 is skipped, 100 with 0
        ' is skipped, 0 with 120 is saved, and 100 with 120 is saved.
        For i As Integer = 0 To dgvDetail.SelectedRowsCount - 1
            Row = dgvDetail.GetDataRow(dgvDetail.GetSelectedRows(i))
            If Row("CostOM1") = Row("CostOM") Then
                Continue For
            ElseIf Not Row("CostOM1") = 0 AndAlso Row("CostOM") = 0 Then
                Continue For
            Else
                ' Every row in one Save shares the SessionID set above, which Post later uses to
                ' apply them together.
                DetailSave(Row)
            End If
        Next
    End Sub

    Private Sub DetailSave(ByVal _Row As Object)
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spPriceReset_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@RowID", _Row.Item("RowID"))
            .SqlParaAdd("@CostOM", _Row.Item("CostOM"))
            .SqlParaAdd("@AmtBefVat", _Row.Item("AmtBefVat"))
            .SqlParaAdd("@AmtOfVat", _Row.Item("AmtOfVat"))
            ' A failure does not stop the loop; later rows are still sent, but Post is skipped.
            If Not .ExecNonTrans() Then SaveFailed = True
        End With
    End Sub

    Private Function Post() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spPriceReset_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@PeriodID", cmbPeriodID.Text)
            Return .ExecNonTrans()
        End With
    End Function

    Private Sub CalcAmt()
        dgvDetail.OptionsSelection.MultiSelect = True
        ' Set line error
        For i As Integer = 0 To dgvDetail.RowCount - 1
            Dim Row As DataRow = dgvDetail.GetDataRow(i)
            If Row("CostOM1") = Row("CostOM") Then
                Row.SetColumnError("CostOM", "Giá không thay đổi.")
                Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            ElseIf Row("CostOM") = 0 Then
                Row.SetColumnError("CostOM", "Không tìm thấy chính sách giá.")
                Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Else
                dgvDetail.SelectRow(i)
                CalcAmt(Row)
            End If
        Next
        ' Save is offered only when at least one row is checked, whether by the loop above or by
        ' the user.
        JS_ActionBar1.SaveEnable = dgvDetail.SelectedRowsCount > 0
    End Sub

    Private Sub CalcAmt(ByVal row As DataRow)
        With Calc
            ' Prevents nested runs, such as when the calculation's own writes to the row lead back
            ' here through dgvDetail_CellValueChanged.
            If .IsCalculating Then
                Exit Sub
            Else
                .IsCalculating = True
            End If
            ' Amounts are computed in VND at a rate of 1, so the foreign and base amounts come out
            ' the same.
            .OrglCalc.OrglID = "VND"
            .OrglCalc.OrglRate = 1
            .CalcAmt(row, "CostOM")
            .IsCalculating = False
        End With
    End Sub

#End Region

End Class
