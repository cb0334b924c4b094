' A user control for editing two groups of settings: the accounting-period lock settings for the
' current branch, held in AP_Shared.SetupAD, and the application-wide options held in
' JS_Common.JS_SetupAP. On load it fills the seven period combos, then ADP_Load reads both stores
' into the editors. Saving goes through ADP_Save: BefSave validates, AD_Save and then AP_Save
' write back in that order, and a successful save reloads everything. The shared iStatus value,
' set through StatusChanged, decides which controls can be used. Status 1 means viewing, and any
' value above 1 means editing.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Public Class AP_ucSetup
    Private Property iStatus As Byte

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.DesignMode Then Exit Sub
        If JS_Common.JS_DesignMode Then Exit Sub

        ' The popup is open while the combos are filled and the data is read, and it is closed
        ' again afterwards. ComboLoad runs before ADP_Load, so each combo already has its period
        ' list when AD_Load assigns its Text.
        flpSetup.ShowPopup()
        ComboLoad()
        ADP_Load()
        flpSetup.HidePopup()
    End Sub

    Private Sub ComboLoad()
        ' Status 3 is set for the loading phase, so the three buttons are disabled until
        ' StatusChanged(1) at the end.
        StatusChanged(3)
        ' Each of the seven combos gets its own AD_cmbPeriodList with the same settings (iRange 0,
        ' iPeriodic 1), so all of them offer the same period list.
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID0
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID1
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID2
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID3
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID4
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID5
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID6
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        StatusChanged(1)
    End Sub

    Public Sub ADP_Load()
        AD_Load()
        AP_Load()
    End Sub

    Private Function BefSave() As Boolean
        BefSave = False
        ' The error provider is cleared first, so marks left by an earlier failed save do not
        ' linger.
        JS_Common.JS_ErrorPro.Clear()
        ' Or, not OrElse, is used so that all seven JS_ErrorValidate calls run and each combo can
        ' be marked. The block is empty because the validators set their own errors, and BefSave
        ' stays False.
        If JS_Funs.JS_ErrorValidate(cmbPeriodID0, "") Or _
           JS_Funs.JS_ErrorValidate(cmbPeriodID1, "") Or _
           JS_Funs.JS_ErrorValidate(cmbPeriodID2, "") Or _
           JS_Funs.JS_ErrorValidate(cmbPeriodID3, "") Or _
           JS_Funs.JS_ErrorValidate(cmbPeriodID4, "") Or _
           JS_Funs.JS_ErrorValidate(cmbPeriodID5, "") Or _
           JS_Funs.JS_ErrorValidate(cmbPeriodID6, "") Then
        ElseIf cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID1, "Từ kỳ <= Đến kỳ")
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID2, "Từ kỳ <= Đến kỳ")
        ElseIf cmbPeriodID3.ItemIndex > cmbPeriodID4.ItemIndex Then
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID3, "Từ kỳ <= Đến kỳ")
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID4, "Từ kỳ <= Đến kỳ")
        ElseIf cmbPeriodID5.ItemIndex > cmbPeriodID6.ItemIndex Then
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID5, "Từ kỳ <= Đến kỳ")
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID6, "Từ kỳ <= Đến kỳ")
        Else
            BefSave = True
        End If

        If BefSave = False Then Func.AP_ShowAlertPanel("ErrorSave")

    End Function

    Public Function ADP_Save() As Boolean
        ' The steps stop at the first failure. If AP_Save fails, AD_Save has already written the
        ' period settings.
        If BefSave() = False Then Return False
        If AD_Save() = False Then Return False
        If AP_Save() = False Then Return False
        ' Reloading after a successful save shows the stored values and puts the control back at
        ' status 1.
        ADP_Load()
        Return True
    End Function

    Public Sub StatusChanged(ByVal _Status As Byte)
        iStatus = _Status
        ' The three lock buttons are usable only at status 1, so they are off both while loading
        ' (3) and while editing.
        btnAD1.Enabled = iStatus = 1
        btnAD2.Enabled = btnAD1.Enabled
        btnAD3.Enabled = btnAD1.Enabled

        ' The opening-balance period can be edited only above status 1, and then only when
        ' JS_IsWelvotro is set.
        cmbPeriodID0.Enabled = iStatus > 1 AndAlso JS_Common.JS_IsWelvotro

        ' JS_LockEdit receives False when the status is above 1 and True otherwise.
        JS_Funs.JS_LockEdit(flpSetup, IIf(iStatus > 1, False, True))

        ' The IsDual option is shown only when JS_IsWelvotro is set. AP_Save still writes
        ' chkIsDual.Checked back even while the box is hidden.
        chkIsDual.Visible = JS_Common.JS_IsWelvotro
    End Sub

    Private Sub CustomButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' Root users can always toggle the popup. Other users are blocked while the status is
        ' above 1.
        If JS_Common.JS_IsRootUser = False Then
            If iStatus > 1 Then Exit Sub
        End If
        flpSetup.Options.CloseOnOuterClick = True

        If flpSetup.IsPopupOpen Then
            flpSetup.HidePopup()
        Else
            flpSetup.ShowPopup()
        End If
    End Sub

#Region "AD - khóa kỳ kế toán"
    '-----------------------------------------------------------------------------------------
    ' Bảng thiết lập mặc định
    '-----------------------------------------------------------------------------------------
    Private Sub AD_Load()
        With AP_Shared.SetupAD
            ' BranchID is set before Data_Get so that the settings read belong to the current
            ' branch. AD_Save reuses this BranchID when it writes.
            .BranchID = JS_Common.JS_BranchID
            .Data_Get()
            cmbPeriodID0.Text = .PeriodID0
            cmbPeriodID1.Text = .PeriodID1
            cmbPeriodID2.Text = .PeriodID2
            cmbPeriodID3.Text = .PeriodID3
            cmbPeriodID4.Text = .PeriodID4
            cmbPeriodID5.Text = .PeriodID5
            cmbPeriodID6.Text = .PeriodID6
        End With
        ' Loading resets the control to status 1, which ends any edit that was in progress.
        StatusChanged(1)
    End Sub


    Private Function AD_Save() As Boolean
        With AP_Shared.SetupAD
            .PeriodID0 = cmbPeriodID0.Text
            .PeriodID1 = cmbPeriodID1.Text
            .PeriodID2 = cmbPeriodID2.Text
            .PeriodID3 = cmbPeriodID3.Text
            .PeriodID4 = cmbPeriodID4.Text
            .PeriodID5 = cmbPeriodID5.Text
            .PeriodID6 = cmbPeriodID6.Text
        End With
        ' The result of Data_Save is passed straight back, so a failed write stops ADP_Save before
        ' the AP settings are saved.
        If AP_Shared.SetupAD.Data_Save() = False Then Return False
        Return True
    End Function

    '-----------------------------------------------------------------------------------------
    ' Mở khóa kỳ kế toán
    '-----------------------------------------------------------------------------------------
    Private Sub btnAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAD1.Click
        With New AP_frmPeriod_Lock
            ' iModule selects which lock the dialog handles: 1 for accounting data, 2 for payroll,
            ' 3 for other operations. PeriodID starts empty.
            .iModule = 1
            .PeriodID = ""
            .Text = "Khóa dữ liệu kế toán"
            If .ShowDialog(Me) = DialogResult.OK Then
                ' After OK, AD_Load rereads the stored settings so the combos match what is saved.
                ' Only this module also copies the dialog's PeriodID into JS_Common.JS_PeriodID.
                AD_Load()
                JS_Common.JS_PeriodID = .PeriodID
            End If
        End With
    End Sub
    '-----------------------------------------------------------------------------------------
    ' Mở khóa kỳ kế toán lương
    '-----------------------------------------------------------------------------------------
    Private Sub btnAD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAD2.Click
        With New AP_frmPeriod_Lock
            .iModule = 2
            .PeriodID = ""
            .Text = "Khóa dữ liệu lương"
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The payroll lock reloads the period settings only and leaves
                ' JS_Common.JS_PeriodID unchanged.
                AD_Load()
            End If
        End With
    End Sub

    Private Sub btnAD3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAD3.Click
        With New AP_frmPeriod_Lock
            .iModule = 3
            .PeriodID = ""
            .Text = "Khóa dữ liệu nghiệp vụ khác"
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The same applies to module 3: only the period settings are reloaded.
                AD_Load()
            End If
        End With
    End Sub

#End Region

#Region "AP thiết lập phần mềm - phân quyền"
    '-----------------------------------------------------------------------------------------
    ' Bảng thiết lập mặc định load dữ liệu
    '-----------------------------------------------------------------------------------------
    Private Sub AP_Load()
        With JS_Common.JS_SetupAP
            ' JS_SetupAP is a shared object in JS_Common. Data_Get refreshes it from storage
            ' before its values are copied into the editors.
            .Data_Get()

            ' The designer limits these editors to: SignatureH 0–100, the three decimal counts
            ' 0–4, iApp 0–3, iInvVatE 0–2.
            nudSignatureH.Value = .SignatureH
            nudDecOrgl.Value = .DecOrgl
            nudDecQty.Value = .DecQty
            nudDecUnit.Value = .DecUnit
            txtDecDecimal.Text = .DecDecimal
            txtDecGroup.Text = .DecGroup
            nudiApp.Value = .iApp
            nudiInvVatE.Value = .iInvVatE

            chkIsDepend.Checked = .IsDepend
            chkIsDual.Checked = .IsDual
            chkIsInvVat.Checked = .IsInvVat
            chkIsDatePrt.Checked = .IsDatePrt
            chkIsFooterPrt.Checked = .IsFooterPrt

            chkIsQRCode.Checked = .IsQRCode
            chkIsSignerPrt.Checked = .IsSignerPrt
            chkIsLogoPrt.Checked = .IsLogoPrt
            chkIsBackPrt.Checked = .IsBackPrt
            chkIsQtyUM2.Checked = .IsQtyUM2
            chkIsQtyUM3.Checked = .IsQtyUM3
            chkIsColor.Checked = .IsColor
            chkIsSize.Checked = .IsSize
            chkIsAbc.Checked = .IsAbc
            chkIsLotSeri.Checked = .IsLotSeri
            chkIsLocal.Checked = .IsLocal
            chkIsMergeVat.Checked = .IsMergeVat
            chkIsInv7No.Checked = .IsInv7No
            chkIsPostBal.Checked = .IsPostBal
        End With
        ' Like AD_Load, this also returns the control to status 1, so calling either load on its
        ' own ends editing.
        StatusChanged(1)
    End Sub

    Private Function AP_Save() As Boolean
        With JS_Common.JS_SetupAP

            .SignatureH = nudSignatureH.Value
            .DecOrgl = nudDecOrgl.Value
            .DecQty = nudDecQty.Value
            .DecUnit = nudDecUnit.Value
            .DecDecimal = txtDecDecimal.Text
            .DecGroup = txtDecGroup.Text
            .iApp = nudiApp.Value
            .iInvVatE = nudiInvVatE.Value

            .IsDepend = chkIsDepend.Checked
            .IsDual = chkIsDual.Checked
            .IsInvVat = chkIsInvVat.Checked
            .IsDatePrt = chkIsDatePrt.Checked
            .IsFooterPrt = chkIsFooterPrt.Checked

            .IsQRCode = chkIsQRCode.Checked
            .IsSignerPrt = chkIsSignerPrt.Checked
            .IsLogoPrt = chkIsLogoPrt.Checked
            .IsBackPrt = chkIsBackPrt.Checked
            .IsQtyUM2 = chkIsQtyUM2.Checked
            .IsQtyUM3 = chkIsQtyUM3.Checked
            .IsColor = chkIsColor.Checked
            .IsSize = chkIsSize.Checked
            .IsAbc = chkIsAbc.Checked
            .IsLotSeri = chkIsLotSeri.Checked
            .IsLocal = chkIsLocal.Checked
            .IsMergeVat = chkIsMergeVat.Checked
            .IsInv7No = chkIsInv7No.Checked
            .IsPostBal = chkIsPostBal.Checked
        End With

        ' The whole shared JS_SetupAP object is saved in one call, and its success decides whether
        ' ADP_Save goes on to reload.
        If JS_Common.JS_SetupAP.Data_Save() = False Then Return False
        Return True
    End Function

#End Region

End Class
