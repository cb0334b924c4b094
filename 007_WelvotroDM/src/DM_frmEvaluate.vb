' Builds a journal entry from computed detail rows, using one header that both computes and saves.
' Add validates the header, passes it to the shared Eva object, and binds the rows it loads into
' Eva.DetailData to the grid. The user can then edit BaseAdj per row or delete rows. Save checks
' more fields, generates the document ID, copies the full header into Eva and runs its two save
' steps in order. The Save button acts as a gate: only an Add that returns rows turns it on, and a
' header edit or a finished save turns it off.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.FR.FR_Main
Imports Welvotro.SVR
Public Class DM_frmEvaluate
    Inherits Libs.JS_Form
    ''' <summary>
    ''' One instance serves the whole form, so the DetailData table that Add fills is the same one
    ''' the grid edits and Save writes.
    ''' </summary>
    Private Property Eva As DM_clsEvaluate = New DM_clsEvaluate
#Region "Function"
    ''' <summary>
    ''' The currency list leaves out ForgID "VND". Debt accounts need iAccount 3. Offset accounts
    ''' need iAccount 6 or 7, or an AccountID starting with "413", so "4131" qualifies whatever its
    ''' iAccount.
    ''' </summary>
    Private Sub ComboLoad()
        Call New AD_cmbBranchList With {.MenuID = MenuAllow.MenuID, .Combo = cmbBranchID, .IsAllow = True, .iMRP = 1, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbForgList With {.Combo = cmbOrglID}.DataSet((From row In JS_dtOrgl Where Not row.Field(Of String)("ForgID").Equals("VND") Select row).JS_Linq2Table(JS_dtOrgl))
        Call New AP_cmbSystemList With {.Combo = cmbiData, .FilterID = "iData"}.DataLoad()
        Call New CL_slkObjectList With {.Search = slkObjectID}.DataSet(JS_dtObject.Copy())
        Dim _dt As DataTable = (From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 3 Select row).JS_Linq2Table(JS_dtAcct)
        Call New CL_cmbAccountList With {.Combo = cmbDebtAcctID}.DataSet(_dt)
        Dim _dt1 As DataTable = (From row In JS_dtAcct Where {6, 7}.Contains(row.Field(Of Byte)("iAccount")) OrElse row.Field(Of String)("AccountID").StartsWith("413") Select row).JS_Linq2Table(JS_dtAcct)
        Dim _Cl As New CL_cmbAccountList With {.Combo = cmbOffAcctID}
        _Cl.DataSet(_dt1)
        Call New CL_slkProjList With {.Search = slkProjID}.DataSet(JS_dtProj.Copy())
        Call New CL_slkJobList With {.Search = slkJobID}.DataSet(JS_dtJob.Copy())
        Call New CL_slkCostList With {.Search = slkCostID}.DataSet(JS_dtCost.Copy())

        cldDocumentDate.DateTime = JS_CurrentDate
        cmbBranchID.Text = JS_BranchID
    End Sub
    Private Sub SetAutoID()
        ' The next "GJ" number depends on date, data set, branch and object. CType throws if
        ' cmbiData text is not a number in byte range.
        Dim _cls As New AD_clsTransCode With {.TransID = "GJ", .EntryDate = cldDocumentDate.DateTime, .DataID = CType(cmbiData.Text, Byte), .BranchID = cmbBranchID.Text, .ObjectID = slkObjectID.Text, .BankAcnoID = ""}
        _cls.GetNextID()
        txtDocumentID.Text = _cls.NextID
    End Sub
    ''' <summary>
    ''' Step 1 checks only the fields Add needs; any other step, such as Save's 0, continues. The
    ''' plain Or runs every validator, so each empty control gets flagged at once instead of
    ''' stopping at the first.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        If JS_ErrorValidate(cmbBranchID) Or JS_ErrorValidate(cmbDebtAcctID) Or JS_ErrorValidate(txtMemo1) Or JS_ErrorValidate(cmbiData) Or JS_ErrorValidate(cmbOffAcctID) Or JS_ErrorValidate(cmbOrglID) Then Return False
        If _Step = 1 Then Return True
        txtMemo2.Focus()
        ' Project, job and cost become required only when the chosen offset account has the
        ' matching flag set to 1.
        If cmbOffAcctID.GetColumnValue("IsProj", 0) = 1 Then
            If JS_ErrorValidate(slkProjID) Then Return False
        End If
        If cmbOffAcctID.GetColumnValue("IsJob", 0) = 1 Then
            If JS_ErrorValidate(slkJobID) Then Return False
        End If
        If cmbOffAcctID.GetColumnValue("IsCost", 0) = 1 Then
            If JS_ErrorValidate(slkCostID) Then Return False
        End If
        ' Commits any cell still being edited into DetailData, so the row check and the save see
        ' the latest values.
        BindingContext(Eva.DetailData).EndCurrentEdit()
        If dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        Call dgvDetail.ErrorReset()
        ' The ID is made last so it reflects the final header; it is then validated like any
        ' required field.
        SetAutoID()
        If JS_ErrorValidate(txtDocumentID) Then Return False
        Return True
    End Function
    Private Sub GridDetail()
        Call New JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvDetail}.Layout()
        With dgvDetail
            ' Rows come only from Add, so the grid cannot create them, but it can delete unwanted
            ' ones; sorting is off.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
#End Region

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ComboLoad()
        GridDetail()
        ' The data set picker is hidden unless dual mode is on, yet Add and Save still read its
        ' text.
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        JS_ActionBar1.AddEnable = MenuAllow.IsAdd
        ' Save stays off until Add yields at least one row.
        JS_ActionBar1.SaveEnable = False
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefSave(1) Then Exit Sub
        With Eva
            .BranchID = cmbBranchID.Text
            .Date2 = cldDocumentDate.DateTime
            .DebtAcctID = cmbDebtAcctID.Text
            .DebtObjID = slkObjectID.Text
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .iData = CType(cmbiData.Text, Byte)
            .EvaLoad()
        End With
        dgcDetail.DataSource = Eva.DetailData
        JS_ActionBar1.SaveEnable = IIf(Eva.DetailData.Rows.Count > 0, True, False)
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' SessionID is new on every save. The header fields repeat what Add set, because any
        ' header edit since then would have disabled Save.
        If Not BefSave(0) Then Exit Sub
        With Eva
            .SessionID = JS_NewID()
            .BranchID = cmbBranchID.Text
            .DocumentID = txtDocumentID.Text
            .Date2 = cldDocumentDate.DateTime
            .Memo1 = txtMemo1.Text
            .Memo2 = txtMemo2.Text
            .DebtAcctID = cmbDebtAcctID.Text
            .DebtObjID = slkObjectID.Text
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .iData = CType(cmbiData.Text, Byte)
            .OffAcctID = cmbOffAcctID.Text
            .ProjID = slkProjID.Text
            .JobID = slkJobID.Text
            .CostID = slkCostID.Text
            ' If step 1 fails, step 2 never runs and the rows and Save button stay as they are, so
            ' the user can retry.
            If Not .DetailSave1() Then Exit Sub
            If Not .DetailSave2() Then Exit Sub
            Eva.DetailData.Rows.Clear()
            With JS_Msg
                .Msg1 = "Lưu dữ liệu thành công"
                .Msg2 = "Saved sucess"
            End With
            JS_ActionBar1.Msg = JS_Msg
            JS_ActionBar1.SaveEnable = False
        End With
    End Sub
    Private Sub Header_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBranchID.TextChanged, cldDocumentDate.TextChanged, cmbDebtAcctID.TextChanged, slkObjectID.TextChanged, cmbOrglID.TextChanged, nudOrglRate.TextChanged, cmbiData.TextChanged
        ' A header change makes the computed rows stale, so Save waits for a new computation.
        JS_ActionBar1.SaveEnable = False
    End Sub
    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub
    Private Sub cmbOrglID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrglID.TextChanged
        ' The rate follows the chosen currency's FixedRate; that assignment in turn fires
        ' nudOrglRate.TextChanged, which keeps Save off.
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate")
    End Sub
    Private Sub dgvDetail_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        Select Case e.Column.Name
            Case "BaseAdj"
                With dgvDetail.GetDataRow(e.RowHandle)
                    ' BaseAmt is rebuilt from the balance plus the adjustment: BaseBal 1,000,000
                    ' with BaseAdj -50,000 gives 950,000. Edits to other columns trigger nothing
                    ' here.
                    .Item("BaseAmt") = .Item("BaseBal") + .Item("BaseAdj")
                End With
        End Select
    End Sub
End Class
