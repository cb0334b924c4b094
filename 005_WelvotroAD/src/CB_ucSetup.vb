' Maintains two shared setup lists, CB and DM, in editable grids, together with the DM options
' shown in a checkbox pair and two numeric boxes. On load it lays out the grids and then binds
' them. DataSave writes the controls back into AP_Shared.SetupDM, persists the lists and reloads.
' The button opens a rights dialog for the account in the focused CB row.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class CB_ucSetup

#Region "Contructor"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = True Then Exit Sub
        ' Both design-time checks return before any layout or shared data is touched.
        If JS_Common.JS_DesignMode = True Then Exit Sub
        Grid()
        DataLoad()
    End Sub

#End Region

#Region "FORM STATUS"
    Public Sub StatusChanged(ByVal iStatus As Byte)
        ' A status of 2 or more makes both grids editable, so 3 unlocks them and 1 locks them.
        dgvCB.OptionsBehavior.ReadOnly = IIf((iStatus >= 2), False, True)
        dgvDM.OptionsBehavior.ReadOnly = IIf((iStatus >= 2), False, True)
    End Sub
    Private Sub Grid()
        StatusChanged(3)
        dgcCB.Dock = DockStyle.Fill
        dgcDM.Dock = DockStyle.Fill

        Dim oGrid As New JS_GridLayout
        Dim oGrid2 As JS_GridLayout
        With oGrid
            .GridID = "ADSCB" : .GridView = dgvCB : .Layout()
        End With
        oGrid2 = New JS_GridLayout
        With oGrid2
            .GridID = "ADSDM" : .GridView = dgvDM : .Layout()
        End With

        With dgvCB
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        With dgvDM
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        ' Layout runs while status is 3, and the grids are left read-only until a caller raises
        ' the status again.
        StatusChanged(1)
    End Sub
#End Region

#Region "DATA LOAD - SAVE"
    Public Sub DataLoad()
        AP_Shared.SetupCB.ListLoad()
        AP_Shared.SetupDM.ListLoad()
        ' The grids bind straight to the shared lists, so cell edits change AP_Shared data before
        ' any save.
        dgcCB.DataSource = AP_Shared.SetupCB.ListData
        dgcDM.DataSource = AP_Shared.SetupDM.ListData
        chkIsDenyTerm.checked = AP_Shared.SetupDM.IsDenyTerm
        chkiDenySM2.Checked = CBool(AP_Shared.SetupDM.iDenySM2)
        nudiPrmDay.Value = AP_Shared.SetupDM.iPrmDay
        nudiDenySM1.Value = AP_Shared.SetupDM.iDenySM1
    End Sub
    Public Function DataSave() As Boolean
        dgvCB.ErrorReset() : dgvDM.ErrorReset()
        btnAllowCB.Focus()
        AP_Shared.SetupDM.IsDenyTerm = chkIsDenyTerm.checked
        ' CByte(True) gives 255 and False gives 0, and on reload CBool maps any non-zero value
        ' back to True.
        AP_Shared.SetupDM.iDenySM2 = CByte(chkiDenySM2.Checked)
        AP_Shared.SetupDM.iPrmDay = CInt(nudiPrmDay.Value)
        AP_Shared.SetupDM.iDenySM1 = CInt(nudiDenySM1.Value)
        ' Deletions go first, then the CB and DM saves; the first failure returns False without
        ' undoing earlier steps or reloading.
        If AP_Shared.SetupCB.ListDel = False Then Return False
        If AP_Shared.SetupCB.ListSave = False Then Return False
        If AP_Shared.SetupDM.ListSave = False Then Return False
        DataLoad()
        Return True
    End Function
#End Region

#Region "EVENT"

    Private Sub btnAllowCB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowCB.Click
        If dgvCB.FocusedRowHandle < 0 Then Exit Sub
        Dim oMenu As New JS_MenuAllow
        With oMenu
            ' Reads the logged-in user's rights on menu "ADS" for their branch and hands them to
            ' the dialog.
            .MenuID = "ADS" : .UserID = JS_Common.JS_LoginID : .BranchID = JS_Common.JS_BranchID : .AllowGet()
        End With
        Dim frm As New AP.CL_frmUserAllow
        With frm
            .MenuAllow = oMenu
            .CLID = "CLA" : .CLName = "Tài khoản tiền" : .iAllow = 1
            .AllowID = dgvCB.GetRowCellValue(dgvCB.FocusedRowHandle, "AccountID")
            .AllowName = dgvCB.GetRowCellValue(dgvCB.FocusedRowHandle, "AccountName")
            .ShowDialog()
        End With
    End Sub
#End Region

End Class
