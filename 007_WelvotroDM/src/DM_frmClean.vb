' Builds a journal document ("GJ" code) from rows loaded for a debt account and object, then saves
' it through a shared DM_clsEvaluate instance. Load fills the pick lists, lays out the grid and
' keeps Save disabled. Add checks only the header fields, passes the header and the nudBaseBal
' value to CleanLoad, and binds the grid to DetailData. Any later header edit disables Save again,
' so a new Add is needed. Save runs the full check, which also fetches the document ID, then calls
' DetailSave1 and DetailSave2 in that order.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL

Public Class DM_frmClean
    Inherits JS_Form

    ''' <summary>
    ''' One instance serves both Add and Save, so the DetailData shown in the grid is the same table
    ''' that Save writes and then clears.
    ''' </summary>
    Private Property Clean As New DM_clsEvaluate

    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Only unlocked branches are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        With New CL_slkObjectList
            .Search = slkObjectID
            .DataSet(JS_dtObject.Copy)
        End With

        With New CL_cmbAccountList
            .Combo = cmbDebtAcctID
            ' Debt accounts are limited to rows whose iAccount is 3.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 3 Select row), JS_dtAcct))
        End With

        With New CL_cmbAccountList
            .Combo = cmbOffAcctID
            ' The Byte is widened to Integer so that it matches the Integer array; offset accounts
            ' are those with iAccount 6 or 7.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtAcct Where {6, 7}.Contains(CInt(row.Field(Of Byte)("iAccount"))) Select row), JS_dtAcct))
        End With

        With New CL_slkProjList
            .Search = slkProjID
            .DataSet(JS_dtProj.Copy)
        End With
        With New CL_slkJobList
            .Search = slkJobID
            .DataSet(JS_dtJob.Copy)
        End With
        With New CL_slkCostList
            .Search = slkCostID
            .DataSet(JS_dtCost.Copy)
        End With

        cldDocumentDate.DateTime = JS_CurrentDate
        cmbBranchID.Text = JS_BranchID
    End Sub


    ''' <summary>
    ''' Asks for the next "GJ" number for the current date, data type, branch and object, and writes
    ''' it to txtDocumentID.
    ''' </summary>
    Private Sub SetAutoID()
        With New AD_clsTransCode
            .TransID = "GJ"
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
            txtDocumentID.Text = .NextID
        End With
    End Sub

    ''' <summary>
    ''' With _Step 1 (Add) only the header fields are checked; any other value (Save passes 0) also
    ''' checks the project, job and cost fields, the detail rows and the document ID.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        ' Or does not short-circuit, so every field is validated and marked before the method
        ' returns.
        If JS_ErrorValidate(cmbBranchID) _
        Or JS_ErrorValidate(cmbDebtAcctID) _
        Or JS_ErrorValidate(txtMemo1) _
        Or JS_ErrorValidate(cmbiData) _
        Or JS_ErrorValidate(cmbOffAcctID) _
            Then Return False
        If _Step = 1 Then Return True

        txtMemo2.Focus()

        ''Truong hop loai tai khoan
        If cmbOffAcctID.GetColumnValue("IsProj", 0) = 1 AndAlso JS_ErrorValidate(slkProjID) Then Return False
        If cmbOffAcctID.GetColumnValue("IsJob", 0) = 1 AndAlso JS_ErrorValidate(slkJobID) Then Return False
        If cmbOffAcctID.GetColumnValue("IsCost", 0) = 1 AndAlso JS_ErrorValidate(slkCostID) Then Return False

        'Kiem tra data grid
        Me.BindingContext(Clean.DetailData).EndCurrentEdit()
        ' The pending grid edit is committed first, so a row still being typed is counted here and
        ' saved.
        If dgvDetail.RowCount <= 0 Then
            JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        dgvDetail.ErrorReset()
        ' The ID is fetched only after all other checks pass; if it comes back empty, the next
        ' check fails.
        SetAutoID()
        If JS_ErrorValidate(txtDocumentID) Then Return False
        Return True
    End Function

    Private Sub GridDetail()
        With New JS_GridLayout
            .GridID = "DZA"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call ComboLoad()
        Call GridDetail()
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        ' Default value that Add passes to CleanLoad.
        Me.nudBaseBal.Value = 20000
        JS_ActionBar1.AddEnable = MenuAllow.IsAdd
        ' Save stays off until Add has loaded rows.
        JS_ActionBar1.SaveEnable = False
    End Sub

    Private Sub Header_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged, cldDocumentDate.TextChanged, cmbDebtAcctID.TextChanged, slkObjectID.TextChanged, cmbiData.TextChanged, nudBaseBal.TextChanged
        ' A header change makes the loaded rows stale, so Save waits for a new load.
        JS_ActionBar1.SaveEnable = False
    End Sub

    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefSave(1) Then Exit Sub

        With Clean
            .BranchID = cmbBranchID.Text
            .Date2 = cldDocumentDate.DateTime
            .DebtAcctID = cmbDebtAcctID.Text
            .DebtObjID = slkObjectID.Text
            .iData = cmbiData.Text
            .CleanLoad(nudBaseBal.Value)
        End With
        dgcDetail.DataSource = Clean.DetailData
        ' Save is enabled only when at least one row loads; a load that returns zero rows leaves
        ' it disabled.
        JS_ActionBar1.SaveEnable = IIf(Clean.DetailData.Rows.Count > 0, True, False)
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With Clean
            ' Each save gets a new session ID.
            .SessionID = JS_NewID()
            .BranchID = cmbBranchID.Text
            .DocumentID = txtDocumentID.Text
            .Date2 = cldDocumentDate.DateTime
            .Memo1 = txtMemo1.Text
            .Memo2 = txtMemo2.Text
            .DebtAcctID = cmbDebtAcctID.Text
            .DebtObjID = slkObjectID.Text
            .iData = cmbiData.Text
            .OffAcctID = cmbOffAcctID.Text
            .ProjID = slkProjID.Text
            .JobID = slkJobID.Text
            .CostID = slkCostID.Text
            ' DetailSave2 runs only if DetailSave1 succeeds; on either failure the rows stay
            ' loaded and Save stays enabled for another try.
            If Not .DetailSave1() Then Exit Sub
            If Not .DetailSave2() Then Exit Sub
        End With


        ' Clearing the shared table also empties the bound grid, and disabling Save stops the same
        ' rows from being saved twice without a new Add.
        Clean.DetailData.Rows.Clear()
        JS_Msg.Msg1 = "Lưu dữ liệu thành công"
        JS_Msg.Msg2 = "Saved sucess"
        JS_ActionBar1.Msg = JS_Msg
        JS_ActionBar1.SaveEnable = False


    End Sub
End Class
