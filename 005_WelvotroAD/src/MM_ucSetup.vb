' Provides a settings control whose grid lists the shared DefaultMM rows and whose five checkboxes
' mirror flags on the shared SetupMM object. On load it lays out the grid and attaches lookup
' lists to its editor columns, then reads both shared objects. MM_Save copies the checkboxes into
' SetupMM, deletes and then saves the DefaultMM list, saves SetupMM, and reloads. Grid editing is
' switched through StatusChanged.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Public Class MM_ucSetup
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipping at design time keeps the designer from touching shared data; MM_GridView runs
        ' before MM_Load so the columns have their editors before the grid is bound.
        If Me.DesignMode Then Exit Sub
        If JS_Common.JS_DesignMode Then Exit Sub
        MM_GridView()
        MM_Load()
    End Sub

    Public Sub StatusChanged(ByVal iStatus As Byte)
        ' A status of 2 or more makes the grid editable, and 0 or 1 makes it read-only; for
        ' example, 3 allows editing and 1 does not.
        dgvSetupMM.OptionsBehavior.ReadOnly = IIf(iStatus >= 2, False, True)
    End Sub
    Private Sub MM_GridView()
        ' The grid is editable while the layout is applied and is set back to read-only before the
        ' lookups are filled.
        StatusChanged(3)
        dgcSetupMM.Dock = DockStyle.Fill
        Dim iGrid As New JS_GridLayout
        With iGrid
            .GridID = "ADSMM"
            .GridView = dgvSetupMM
            .Layout()
        End With
        dgvSetupMM.OptionsSelection.MultiSelect = True
        dgvSetupMM.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect


        StatusChanged(1)
        'Store: chỉ lấy kho vật tư
        Dim oStoreList As New CL_cmbStoreList
        With oStoreList
            .IsAllow = False
            .ComboX = TryCast(dgvSetupMM.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' Only stores with iStore = 3 are offered, and the filtered rows are turned back into
            ' a table with JS_dtStore's columns.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore Where row.Field(Of Byte)("iStore") = 3 Select row), JS_Common.JS_dtStore))
        End With
        'Acct: lấy các tài khoản chi phí
        Dim oAcctList As New CL_cmbAccountList
        With oAcctList
            .ComboX = TryCast(dgvSetupMM.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 8 Select row), JS_Common.JS_dtAcct))
        End With
        Dim oExpAcctList As New CL_cmbAccountList
        With oExpAcctList
            .ComboX = TryCast(dgvSetupMM.Columns("ExpAcctID").ColumnEdit, JS_ComboX)
            ' Expense accounts are those whose AccountID begins with "621".
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("621") Select row), JS_Common.JS_dtAcct))
        End With
        'Item Type
        Dim oHTME As JS_ComboX = TryCast(dgvSetupMM.Columns("IEModeID1").ColumnEdit, JS_ComboX)
        Dim oCMB_HTME As New CL_cmbItemIEMode
        With oCMB_HTME
            .ComboX = oHTME
            ' Both mode combos use the same loader and differ only in TransID: ME for IEModeID1
            ' and MF for IEModeID2; locked modes are excluded.
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='ME'))"
            .DataLoad()
        End With
        Dim oHTMF As JS_ComboX = TryCast(dgvSetupMM.Columns("IEModeID2").ColumnEdit, JS_ComboX)
        Dim oCMB_HTMF As New CL_cmbItemIEMode
        With oCMB_HTMF
            .ComboX = oHTMF
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='MF'))"
            .DataLoad()
        End With
    End Sub

    Public Sub MM_Load()
        AP_Shared.SetupMM.ListGet()
        AP_Shared.DefaultMM.ListLoad()
        dgcSetupMM.DataSource = AP_Shared.DefaultMM.ListData
        chkIsNormVer.Checked = AP_Shared.SetupMM.IsNormVer
        chkIsNormNear.Checked = AP_Shared.SetupMM.IsNormNear
        chkIsLossME.Checked = AP_Shared.SetupMM.IsLossME
        chkIsLossMF.Checked = AP_Shared.SetupMM.IsLossMF
        chkIsScrapMF.Checked = AP_Shared.SetupMM.IsScrapMF
    End Sub

    Public Function MM_Save() As Boolean
        dgvSetupMM.ErrorReset()
        AP_Shared.SetupMM.IsNormVer = chkIsNormVer.Checked
        AP_Shared.SetupMM.IsNormNear = chkIsNormNear.Checked
        AP_Shared.SetupMM.IsLossME = chkIsLossME.Checked
        AP_Shared.SetupMM.IsLossMF = chkIsLossMF.Checked
        AP_Shared.SetupMM.IsScrapMF = chkIsScrapMF.Checked
        ' The first failure returns False and skips the later steps, while the checkbox values
        ' already copied stay in SetupMM unsaved.
        If Not AP_Shared.DefaultMM.ListDel() Then Return False
        If Not AP_Shared.DefaultMM.ListSave() Then Return False
        If Not AP_Shared.SetupMM.ListSave() Then Return False
        ' Reloading after a full save refreshes the grid and checkboxes from the stored data.
        MM_Load()
        Return True
    End Function
End Class
