' Implements a dialog that creates one debt record from values the caller puts in the public
' properties, and then hands the saved values back through those same properties. Load fills the
' lookup lists. Shown then copies the properties into the controls and switches the form to edit
' mode. Several change handlers keep linked fields in step, such as the account, the staff member
' and the cascading dates. On Save, BefSave validates the input and DebtSave calls the stored
' procedure. Only when the save succeeds are the properties updated and the dialog closed with OK.
Imports Welvotro.DM
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.GA
Imports Welvotro.AD

Public Class AP_frmDebtAdd
    Inherits JS_Form
    Public Property SessionID As String
    Public Property BranchID As String
    Public Property iData As Byte
    Public Property DebtObjID As String
    Public Property DebtAcctID As String
    Public Property InvRemark As String
    Public Property DebtID As String
    Public Property RefID As String
    Public Property OrglID As String
    Public Property OrglRate As String
    Public Property InvForm As String
    Public Property InvSeri As String
    Public Property InvNo As String
    Public Property InvDate As Date
    ''' <summary>
    ''' Each object lookup gets its own copy of the shared object table, so the debt and deal lists
    ''' are separate data sources.
    ''' </summary>
    Private Sub LoadCombo()
        Dim dtTrans As New AD_cmbTransList With {.Combo = cmbTransID,
            .Where = " WHERE (TransID='DM')"}
        dtTrans.DataLoad()

        ' The account list is limited to rows whose iAccount equals 3.
        Dim strWhere = From row As DataRow In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 3 Select row
        Dim dtAcct As New CL_cmbAccountList With {.Combo = cmbDebtAcctID}
        dtAcct.DataSet(JS_Linq2Table(strWhere, JS_dtAcct))

        Dim dtBranch As New AD_cmbBranchList With {.MenuID = MenuAllow.MenuID,
            .Combo = cmbBranchID, .IsAllow = True, .iMRP = 1, .Where = ""}
        dtBranch.DataLoad()

        Dim dtDeal As New CL_slkObjectList With {.Search = slkDealObjID}
        dtDeal.DataSet(JS_dtObject.Copy)

        Dim dtDebt As New CL_slkObjectList With {.Search = slkDebtObjID}
        dtDebt.DataSet(JS_dtObject.Copy)

        ' The staff lookup is limited to objects flagged IsEmployee.
        Dim strStaff = From row As DataRow In JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row
        Dim dtStaff As New CL_slkObjectList With {.Search = slkStaffID}
        dtStaff.DataSet(JS_Linq2Table(strStaff, JS_dtObject))

        Dim dtProj As New CL_slkProjList With {.Search = slkProjID}
        dtProj.DataSet(JS_dtProj.Copy)

        Dim dtOrgl As New CL_cmbForgList With {.Combo = cmbOrglID}
        dtOrgl.DataSet(JS_dtOrgl.Copy)

        Dim dtData As New AP_cmbSystemList With {.Combo = cmbiData, .FilterID = "iData"}
        dtData.DataLoad()
    End Sub
    ''' <summary>
    ''' iStep 1 checks only the fields that AutoID needs to build a number. Any other value also
    ''' checks the reference, currency, rate and remark, and rejects a RefID that already exists.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ErrorPro.Clear()

        ' Or is used instead of OrElse, so every JS_ErrorValidate call runs and each control is
        ' checked even after an earlier one fails.
        If JS_ErrorValidate(cmbBranchID, "") Or JS_ErrorValidate(slkDealObjID, "") _
            Or JS_ErrorValidate(slkDebtObjID, "") Or JS_ErrorValidate(slkStaffID, "") _
            Or JS_ErrorValidate(cmbiData, "") Or JS_ErrorValidate(cmbDebtAcctID, "") Then Return False
        If iStep = 1 Then Return True

        If JS_ErrorValidate(txtRefID, "") Or JS_ErrorValidate(cmbOrglID, "") _
            Or JS_ErrorValidate(nudOrglRate, "") Or JS_ErrorValidate(txtInvRemark, "") Then Return False
        ' The duplicate check matches RefID against the whole debt table, not just the current
        ' branch, and puts the message on txtRefID.
        If Exists() Then
            JS_ErrorPro.SetIconAlignment(txtRefID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtRefID, "Số chứng từ công nợ bị trùng.")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' The call sends an empty DebtID with iSave set to 2. The first returned row supplies the new
    ''' DebtID and the IsReturn success flag. If no table or no rows come back, the result is False.
    ''' </summary>
    Public Function DebtSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Save"
            .SqlParaClear()
            .SqlParaAdd("@DebtID", "")
            .SqlParaAdd("@RefID", txtRefID.Text)
            .SqlParaAdd("@RefDate", cldRefDate.DateTime)
            .SqlParaAdd("@DebtDate", cldDebtDate.DateTime)
            .SqlParaAdd("@DebtAcctID", cmbDebtAcctID.Text)
            .SqlParaAdd("@DealObjID", slkDealObjID.Text)
            .SqlParaAdd("@DebtObjID", slkDebtObjID.Text)
            .SqlParaAdd("@StaffID", slkStaffID.Text)
            .SqlParaAdd("@CreditID", "")
            .SqlParaAdd("@OrglID", cmbOrglID.Text)
            .SqlParaAdd("@OrglRate", nudOrglRate.Value)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@BranchID", cmbBranchID.Text)
            .SqlParaAdd("@ProjID", slkProjID.Text)

            .SqlParaAdd("@DisDate", cldDisDate.DateTime)
            .SqlParaAdd("@DueDate", cldDueDate.DateTime)
            .SqlParaAdd("@DisPer", nudDisPer.Value)

            .SqlParaAdd("@InvForm", txtInvForm.Text)
            .SqlParaAdd("@InvSeri", txtInvSeri.Text)
            .SqlParaAdd("@InvNo", txtInvNo.Text)
            .SqlParaAdd("@InvDate", cldInvDate.DateTime)

            .SqlParaAdd("@InvRemark", txtInvRemark.Text)
            .SqlParaAdd("@iData", CByte(cmbiData.Text))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", 2)

            Dim dt = .ReturnDataTable
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' DebtID is written before IsReturn is read, so it is set from the returned row
                ' even when IsReturn is False.
                DebtID = dt.Rows(0)("DebtID")
                Return dt.Rows(0)("IsReturn")
            End If
        End With
        Return False
    End Function
    Public Function Exists() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT RefID FROM DM_tblDebtList WHERE (RefID=@RefID)"
            .SqlParaClear()
            .SqlParaAdd("@RefID", txtRefID.Text)
            Dim dt = .ReturnDataTable
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True
        End With
        Return False
    End Function
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The status stays view-only while the lists load. Shown switches it to edit only after
        ' the controls have been filled.
        iStatus = JS_Common.emStatus.is_Only_View

        LoadCombo()
        nudOrglRate.MinValue = 0
        nudDisPer.MinValue = 0

        cldDebtDate.Properties.DisplayFormat.FormatString = "d"
        cldDebtDate.Properties.EditFormat.FormatString = "d"

        cldDueDate.Properties.DisplayFormat.FormatString = "d"
        cldDueDate.Properties.EditFormat.FormatString = "d"

        ' The account combo is enabled only when the caller passed an empty DebtAcctID; otherwise
        ' this line leaves it unchanged.
        If DebtAcctID.Equals("") Then cmbDebtAcctID.Enabled = True
    End Sub

    ''' <summary>
    ''' The same DebtObjID fills both the debt object and the deal object. Setting the debt object
    ''' also fires its change handler, which can overwrite the staff member, the account and the
    ''' currency.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cmbTransID.Text = "DM"
        cmbBranchID.Text = BranchID
        cmbiData.Text = iData
        cmbDebtAcctID.Text = DebtAcctID
        slkDebtObjID.Text = DebtObjID
        slkDealObjID.Text = DebtObjID
        txtInvRemark.Text = InvRemark

        ' Setting RefDate already cascades to DebtDate and then InvDate through the handlers
        ' below. The explicit assignments make every date equal InvDate either way.
        cldRefDate.DateTime = InvDate
        cldDebtDate.DateTime = InvDate
        cldInvDate.DateTime = InvDate
        cldDisDate.DateTime = InvDate
        cldDueDate.DateTime = InvDate

        ' VND is set after the debt object, so it overrides any currency that the object's handler
        ' applied.
        cmbOrglID.Text = "VND"

        iStatus = JS_Common.emStatus.is_Edit
        txtRefID.Focus()

        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
    End Sub
    ''' <summary>
    ''' BefSave(1) makes sure the branch, deal object and data type are filled, because the code
    ''' generator uses them as inputs.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If Not BefSave(1) Then Exit Sub

        Dim btnID As New AD_clsTransCode With {.TransID = "DM", .EntryDate = cldRefDate.DateTime,
            .DataID = CByte(cmbiData.Text), .BranchID = cmbBranchID.Text,
            .BankAcnoID = "", .ObjectID = slkDealObjID.Text}
        btnID.GetNextID()

        txtRefID.Text = btnID.NextID
    End Sub
    Private Sub cmbTransID_TextChanged(sender As Object, e As EventArgs) Handles cmbTransID.TextChanged
        txtTransName.Text = cmbTransID.GetColumnValue("TransName")
    End Sub
    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' Rate editing is locked for VND. For any currency the rate resets to the list's FixedRate
        ' column, or to 1 when that value is missing.
        nudOrglRate.ReadOnly = IIf(cmbOrglID.Text.Equals("VND"), True, False)
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub
    ''' <summary>
    ''' The staff member always follows the debt object. The account and currency follow it only
    ''' while the account combo is enabled. Customers take DebtRecAcctID and all other objects take
    ''' DebtPayAcctID.
    ''' </summary>
    Private Sub slkDebtObjID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDebtObjID.EditValueChanged
        slkStaffID.Text = slkDebtObjID.GetColumnValue("StaffID", "")
        If Not cmbDebtAcctID.Enabled Then Exit Sub
        If slkDebtObjID.GetColumnValue("IsCustomer", 0) Then
            cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtRecAcctID", "")
        Else
            cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtPayAcctID", "")
        End If

        cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
    End Sub
    ''' <summary>
    ''' Changing the reference date moves the debt date, which in turn moves the invoice date, so
    ''' one edit updates all three.
    ''' </summary>
    Private Sub cldRefDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldRefDate.DateTimeChanged
        cldDebtDate.DateTime = cldRefDate.DateTime
    End Sub
    Private Sub cldDebtDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDebtDate.DateTimeChanged
        cldInvDate.DateTime = cldDebtDate.DateTime
    End Sub
    ''' <summary>
    ''' Changing the discount date resets the due date to match it.
    ''' </summary>
    Private Sub cldDisDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDisDate.DateTimeChanged
        cldDueDate.DateTime = cldDisDate.DateTime
    End Sub
    ''' <summary>
    ''' The properties are copied back only after a successful save, so a caller that checks for an
    ''' OK DialogResult reads the saved values.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        If DebtSave() Then
            DebtAcctID = cmbDebtAcctID.Text
            RefID = txtRefID.Text
            OrglID = cmbOrglID.Text
            OrglRate = nudOrglRate.Value

            InvForm = txtInvForm.Text
            InvSeri = txtInvSeri.Text
            InvNo = txtInvNo.Text
            InvDate = cldInvDate.DateTime

            InvRemark = txtInvRemark.Text
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ActionBar1.CloseEnable = True
        ' When dual data is off, the data type combo stays disabled whenever the status changes,
        ' just as Shown hides it.
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
    End Sub
End Class
