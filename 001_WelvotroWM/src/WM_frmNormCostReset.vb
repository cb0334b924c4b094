' Loads norm cost lines for one transaction type, period, branch and vendor object, lets the user
' reprice them, and writes the changed prices back through stored procedures. The Add button fills
' DetailData from WM_spNormCostReset_Get. Edit checks every row, selects those whose CostUM1
' differs from CostUM1W and is nonzero, and recomputes their amounts through the shared
' AP_QtyCalc. Save writes each qualifying selected row under one SessionID and then posts that
' session. IsChanged is raised by any filter edit and cleared only by a load, so Edit and Save do
' nothing until the grid is reloaded for the current filters.
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.FR
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Public Class WM_frmNormCostReset
    Inherits JS_Form

    ''' <summary>
    ''' Batch key created fresh on each save; every row written by DetailSave(_Row) and the Post
    ''' call that follows share it.
    ''' </summary>
    Private Property SessionID As String
    Private Property DetailData As New System.Data.DataTable
    Private Property Calc As New AP_QtyCalc

    ''' <summary>
    ''' True once a filter changes after the last load; DetailLoad clears it, and Edit and Save exit
    ''' silently while it is set, so rows loaded for old filters are not priced or saved.
    ''' </summary>
    Private Property IsChanged As Boolean = False
    Private Sub IniForm()
        Dim Layout = New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = False
            ' Checkbox selection marks which rows Save will write; rows come only from the server
            ' query, never from the grid.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsCustomization.AllowSort = True
        End With

        Dim Branch = New CL.AD_cmbBranchList
        With Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            ' Only unlocked branches the menu permits are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim Period = New CL.AD_cmbPeriodList
        With Period
            .Combo = cmbPeriodID
            .iRange = 1
            .iPeriodic = 1
            .DataLoad()
        End With

        Dim Trans = New CL.AD_cmbTransList
        With Trans
            .Combo = cmbTransID
            .Where = " WHERE (TransID IN ('SO','SI','ST','II','IE'))"
            .DataLoad()
        End With

        ' These defaults are set before Me_Load attaches ComboChanged, so they do not set
        ' IsChanged.
        cmbBranchID.Text = JS_Common.JS_BranchID
        cmbPeriodID.Text = JS_Common.JS_PeriodID
        cmbTransID.Text = "SI"

    End Sub

    Private Function BefRun() As Boolean
        BefRun = False

        Call JS_Common.JS_ErrorPro.Clear()
        Call JS_ActionBar1.MsgClear()

        ' A True result from a validator counts as a failed field; ORing all four means any single
        ' missing field blocks the run.
        Dim bR As Boolean = JS_ErrorValidate(cmbPeriodID, "")
        bR = bR Or JS_ErrorValidate(txtObjectID, "")

        bR = bR Or JS_ErrorValidate(cmbTransID, "")
        bR = bR Or JS_ErrorValidate(cmbBranchID, "")
        If bR Then

        Else
            BefRun = True
        End If


        If Not BefRun Then
            AP_ShowAlertPanel("Dữ liệu khai báo chưa đủ")
        End If


    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call IniForm()

        iStatus = 1
        JS_ActionBar1.EditEnable = False
        JS_ActionBar1.SaveEnable = False
        ' Attached only after IniForm has filled the defaults, so any later filter edit, including
        ' choosing an object in the picker, marks the loaded rows stale.
        AddHandler cmbBranchID.TextChanged, AddressOf ComboChanged
        AddHandler txtObjectID.TextChanged, AddressOf ComboChanged

        AddHandler cmbPeriodID.TextChanged, AddressOf ComboChanged
        AddHandler cmbTransID.TextChanged, AddressOf ComboChanged


    End Sub

    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs)
        IsChanged = True
        DetailData.Rows.Clear()
    End Sub

    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        Dim r As System.Data.DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            ' Typing a new unit cost recomputes that row's amounts at once.
            Case "CostUM1"
                CalcAmt(r)
        End Select


    End Sub

    Private Sub ComboChanged(sender As Object, e As EventArgs)
        IsChanged = True
    End Sub

    Private Sub txtObjectID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtObjectID.ButtonClick
        With New AP_frmPrintListed
            With .Listed
                .SessionID = JS_NewID()
                .MenuID = MenuAllow.MenuID
                .ListID = "CLO"
                .FilterID = "CLO"
                ' The picker offers only unlocked vendor entries, one at a time; an empty EntryID
                ' leaves the current object unchanged.
                .Except = "(IsLocked=0) AND (IsVendor=1)"
                .IsMultiSelect = False
            End With
            If .ShowDialog = DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    txtObjectID.Text = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Add works as the load button and refuses to query until all four filters pass
        ' validation.
        If Not BefRun() Then Exit Sub
        Call DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If IsChanged Then Exit Sub
        Call CalcAmt()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave

        If IsChanged Then Exit Sub

        Call DetailSave()

        ' Rows are saved first and the session is posted afterwards; only a True post result
        ' reloads the grid and shows the success message.
        If Post() Then
            Call DetailLoad()
            JS_ActionBar1.MsgSet = "Đã lưu dữ liệu thành công."
        End If

    End Sub

    Private Sub DetailLoad()
        IsChanged = False

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormCostReset_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@PeriodID", cmbPeriodID.Text)
            .SqlParaAdd("@BranchID", cmbBranchID.Text)
            .SqlParaAdd("@ObjectID", txtObjectID.Text)
            DetailData = .ReturnDataTable
        End With

        dgcDetail.DataSource = DetailData
        ' Reset to single selection after a load; CalcAmt turns multi-select back on to tick every
        ' valid row.
        dgvDetail.OptionsSelection.MultiSelect = False
        dgvDetail.BestFitColumns()

        JS_ActionBar1.EditEnable = (DetailData.Rows.Count > 0)
        ' Save stays off until Edit has chosen rows to write.
        JS_ActionBar1.SaveEnable = False

    End Sub


    Private Sub DetailSave()

        SessionID = JS_NewID()
        Dim r As System.Data.DataRow
        ' Walks the rows currently ticked, which start as the set CalcAmt chose but may be changed
        ' by the user.
        For i = 0 To dgvDetail.SelectedRowsCount - 1

            r = dgvDetail.GetDataRow(dgvDetail.GetSelectedRows(i))
            If r("CostUM1W") = r("CostUM1") Then
                Continue For
            End If

            ' Worked cases for CostUM1W to CostUM1: 100 to 100 is skipped above, 100 to 0 is
            ' skipped here, while 0 to 120 and 100 to 120 are saved.
            If r("CostUM1W") <> 0 AndAlso r("CostUM1") = 0 Then
                'Do Nothing
            Else
                Call DetailSave(r)
            End If

        Next

    End Sub

    Private Sub DetailSave(_Row As Object)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormCostReset_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@RowID", _Row("RowID"))
            .SqlParaAdd("@CostUM1", _Row("CostUM1"))
            ' CostAmt is sent as the row holds it, either as recomputed by CalcAmt or as loaded.
            .SqlParaAdd("@CostAmt", _Row("CostAmt"))
            .ExecNonQuery()
        End With
    End Sub

    Private Function Post() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormCostReset_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@PeriodID", cmbPeriodID.Text)
            ' The post runs even when no row was written under this SessionID.
            Return .ExecNonQuery
        End With
    End Function

    Private Sub CalcAmt()
        ' Multi-select lets each SelectRow call add to the selection instead of replacing it.
        dgvDetail.OptionsSelection.MultiSelect = True
        Dim r As System.Data.DataRow
        For i = 0 To dgvDetail.RowCount - 1
            r = dgvDetail.GetDataRow(i)

            ' Rows with an unchanged price or no price get a cell error and stay unselected;
            ' DetailSave's own checks skip them too.
            If r("CostUM1W") = r("CostUM1") Then
                r.SetColumnError("CostUM1", "Giá không thay đổi.")


                r.RowError = "Dòng này có Ô (Cell) bị báo lỗi"

            ElseIf r("CostUM1") = 0 Then
                r.SetColumnError("CostUM1", "Không tìm thấy chính sách giá.")
                r.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Else
                dgvDetail.SelectRow(i)
                Call CalcAmt(r)
            End If

        Next

        ' Save is enabled only if at least one row passed the checks.
        JS_ActionBar1.SaveEnable = (dgvDetail.SelectedRowsCount > 0)
    End Sub

    Private Sub CalcAmt(_Row As System.Data.DataRow)
        With Calc
            ' Guards against re-entry: while one calculation runs, a nested request for any row is
            ' dropped rather than started.
            If .IsCalculating Then
                'Do Nothing
            Else
                .IsCalculating = True
                Call .CalcAmt(_Row, "CostUM1")
                .IsCalculating = False
            End If
        End With

    End Sub
    
End Class
