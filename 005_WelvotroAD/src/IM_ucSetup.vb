' A user control that shows shared setup flags as checkboxes and a combo, and shows a list of
' default rows in a grid. The Load event builds the grid and combos in IniForm, then fills them
' from AP_Shared in IM_Load. IM_Save copies the control values back into AP_Shared.SetupIM and
' saves DefaultIM and then SetupIM. After a successful save it reloads everything, so the screen
' matches the stored state.
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class IM_ucSetup
    '=================================================================================================================================== FORM LOAD
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skipped in the designer so that no data access runs at design time.
        If Me.DesignMode Then Exit Sub
        If JS_Common.JS_DesignMode Then Exit Sub
        IniForm()
        IM_Load()
    End Sub
    '///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////// KHAI BÁO BIẾN CỦA FORM
    '/////////////////////////////////////
    ' KHỞI TẠO GIAO DIỆN
    '/////////////////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////////////// TRẠNG THÁI GIAO DIỆN  0=;  1=View;  2=Edit;  3=Add;
    Public Sub StatusChanged(iStatus As Byte)
        ' Status 2 (Edit) or 3 (Add) makes the grid editable; 0 or 1 (View) leaves it read-only.
        dgvSetup.OptionsBehavior.ReadOnly = IIf(iStatus >= 2, False, True)
    End Sub
    '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////// LOẠD FORM
    Private Sub IniForm()
        StatusChanged(3)
        dgcSetup.Dock = DockStyle.Fill
        Dim cls As New Libs.JS_GridLayout
        With cls
            .GridID = "ADSIM"
            .GridView = dgvSetup
            .Layout()
        End With
        dgvSetup.OptionsSelection.MultiSelect = True
        dgvSetup.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        '------------------------------ CHI NHÁNH
        Dim cls_Store As New CL.CL_cmbStoreList
        Dim cmb_Store As JS_ComboX = TryCast(dgvSetup.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' Only store rows whose iStore equals 4 are offered in the StoreID column editor.
        Dim qStore As EnumerableRowCollection(Of DataRow) = From row In JS_Common.JS_dtStore Where row.Field(Of Byte)("iStore") = 4 Select row
        With cls_Store
            .IsAllow = False
            .ComboX = cmb_Store
            .DataSet(JS_Data.JS_Linq2Table(qStore, JS_Common.JS_dtStore))
        End With
        '------------------------------ MÃ MODE XUẤT ĐIỀU CHUYỂN
        Dim cls_IEModeID As New CL.CL_cmbItemIEMode
        With cls_IEModeID
            .Combo = cmbIEModeID
            ' The combo lists only unlocked modes with iIEMode 2 and TransID 'IE'.
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=2) AND (I.TransID='IE'))"
            .DataLoad()
        End With
        StatusChanged(1)
    End Sub
    '/////////////////////////////////////
    ' LOAD + SAVE FORM
    '/////////////////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////////////// LOAD FORM
    Public Sub IM_Load()
        ' SetupIM is read before the grid is bound to the DefaultIM list, so the checkboxes and
        ' grid reflect the same load.
        AP_Shared.SetupIM.DataGet()
        AP_Shared.DefaultIM.DataLoad()
        dgcSetup.DataSource = AP_Shared.DefaultIM.DataList
        '------------------------------
        chkIsServiceBal.Checked = AP_Shared.SetupIM.IsServiceBal
        chkIsEntryTime.Checked = AP_Shared.SetupIM.IsEntryTime
        chkIsLockIN.Checked = AP_Shared.SetupIM.IsLockIN
        chkIsStoredSS.Checked = AP_Shared.SetupIM.IsStoredSS
        chkIsStoredSO.Checked = AP_Shared.SetupIM.IsStoredSO
        chkIsBranchAvg.Checked = AP_Shared.SetupIM.IsBranchAvg
        chkIsDenyIBV.Checked = AP_Shared.SetupIM.IsDenyIBV
        cmbIEModeID.Text = AP_Shared.SetupIM.IEModeID
        ' When JS_SetupAP.IsDepend is False, branch averaging is shown as checked whatever value
        ' was stored, and the next save persists it.
        If Not JS_Common.JS_SetupAP.IsDepend Then chkIsBranchAvg.Checked = True
    End Sub
    '//////////////////////////////////////////////////////////////////////////////////////////////// SAVE FORM
    Public Function IM_Save() As Boolean
        dgvSetup.ErrorReset()
        ' Focus moves off the grid before the values are read.
        cmbIEModeID.Focus()
        '------------------------------
        AP_Shared.SetupIM.IsServiceBal = chkIsServiceBal.Checked
        AP_Shared.SetupIM.IsEntryTime = chkIsEntryTime.Checked
        AP_Shared.SetupIM.IsLockIN = chkIsLockIN.Checked
        AP_Shared.SetupIM.IsStoredSS = chkIsStoredSS.Checked
        AP_Shared.SetupIM.IsStoredSO = chkIsStoredSO.Checked
        AP_Shared.SetupIM.IsBranchAvg = chkIsBranchAvg.Checked
        AP_Shared.SetupIM.IsDenyIBV = chkIsDenyIBV.Checked
        AP_Shared.SetupIM.IEModeID = cmbIEModeID.Text
        ' DefaultIM is saved first; if it fails, SetupIM is not saved and the form is not
        ' reloaded.
        If Not AP_Shared.DefaultIM.DataSave Then Return False
        If Not (AP_Shared.SetupIM.DataSave) Then Return False
        ' Reloading rebinds the grid and reapplies the IsDepend override after saving.
        Call IM_Load()
        Return True
    End Function
End Class
