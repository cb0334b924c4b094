' A user control for editing one module's setup. Single values held in AP_Shared.SetupSM are shown
' in checkboxes, a spinner and two account combos, and a grid is bound to the default rows in
' AP_Shared.DefaultSM.ListData. On load, SM_GridView lays out the grid and fills each column
' editor from filtered rows of the shared JS_Common tables, and then SM_Load reads the stored data
' into the controls. SM_Save writes the controls back, deletes and re-saves the default list,
' saves the setup, and then reloads. StatusChanged decides whether the grid can be edited.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class SM_ucSetup
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both design-mode checks stop here, so no shared tables or stored setup are read while
        ' the control is hosted in a designer.
        If Me.DesignMode Then Exit Sub
        If JS_Common.JS_DesignMode Then Exit Sub

        ' SM_GridView runs first, so the column editors are set up before SM_Load binds the rows.
        SM_GridView()
        SM_Load()

    End Sub
#Region "Standard Methods"
    Public Sub StatusChanged(iStatus As Byte)
        ' A status of 2 or higher unlocks the grid. For example, 3 gives ReadOnly False, while 0
        ' or 1 gives ReadOnly True.
        Me.dgvSetup.OptionsBehavior.ReadOnly = IIf(iStatus >= 2, False, True)
    End Sub
#End Region
    Private Sub SM_GridView()
        ' The grid is unlocked while its layout is applied. It is then locked again with status 1,
        ' so it starts read-only until a caller passes 2 or more.
        StatusChanged(3)
        dgcSetup.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = "ADSSM"
            .GridView = dgvSetup
            .Layout()
        End With

        dgvSetup.OptionsSelection.MultiSelect = True
        dgvSetup.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        StatusChanged(1)

        'Cmb
        With New CL.CL_cmbStoreList
            ' TryCast yields Nothing if the column editor is not a JS_ComboX, and that Nothing is
            ' passed on as the editor.
            Dim searchX As JS_ComboX = TryCast(dgvSetup.Columns("StoreID").ColumnEdit, JS_ComboX)
            .IsAllow = False
            .ComboX = searchX
            ' Stores whose iStore is 2, 3 or 4 are left out of the StoreID list.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtStore
                                            Where Not {2, 3, 4}.Contains(row.Field(Of Byte)("iStore"))
                                            Select row), JS_Common.JS_dtStore))
        End With
        With New CL.CL_slkObjectList
            Dim searchX As JS_SearchX = TryCast(dgvSetup.Columns("StaffID").ColumnEdit, JS_SearchX)
            .SearchX = searchX
            ' Only objects flagged IsEmployee are offered for StaffID.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtObject
                                            Where row.Field(Of Boolean)("IsEmployee") = True
                                            Select row), JS_Common.JS_dtObject))
        End With

        ' These two combos sit on the form, not in the grid. They list accounts of type 4 and type
        ' 7.
        With New CL.CL_cmbAccountList
            .Combo = cmbNoneVatAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtAcct
                                          Where row.Field(Of Byte)("iAccount") = 4
                                          Select row), JS_Common.JS_dtAcct))
        End With
        With New CL.CL_cmbAccountList
            .Combo = cmbComExpAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtAcct
                                          Where row.Field(Of Byte)("iAccount") = 7
                                          Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbDebt1 As New CL.CL_cmbAccountList
        Dim cmbDebt2 As New CL.CL_cmbAccountList
        Dim comboX1 As JS_ComboX = TryCast(dgvSetup.Columns("DebtAcctID1").ColumnEdit, JS_ComboX)
        Dim comboX2 As JS_ComboX = TryCast(dgvSetup.Columns("DebtAcctID2").ColumnEdit, JS_ComboX)
        ' A single LINQ query serves both debt columns and keeps accounts of type 2 or 3. The
        ' query is deferred, so each JS_Linq2Table call enumerates it again.
        Dim mydtDebt = (From row As DataRow In JS_Common.JS_dtAcct
                        Where {2, 3}.Contains(row.Field(Of Byte)("iAccount"))
                        Select row)
        With cmbDebt1
            .ComboX = comboX1
            .DataSet(JS_Data.JS_Linq2Table(mydtDebt, JS_Common.JS_dtAcct))
        End With
        With cmbDebt2
            .ComboX = comboX2
            .DataSet(JS_Data.JS_Linq2Table(mydtDebt, JS_Common.JS_dtAcct))
        End With

        With New CL.CL_cmbAccountList
            Dim comboX As JS_ComboX = TryCast(dgvSetup.Columns("VatAcctID").ColumnEdit, JS_ComboX)
            .ComboX = comboX
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtAcct
                                          Where row.Field(Of Byte)("iAccount") = 4
                                          Select row), JS_Common.JS_dtAcct))
        End With

        With New CL.CL_cmbAccountList
            Dim comboX As JS_ComboX = TryCast(dgvSetup.Columns("CostAcctID").ColumnEdit, JS_ComboX)
            .ComboX = comboX
            ' Cost accounts must start with "64". The offset list below takes any account starting
            ' with "6", so an account such as "641" appears in both lists.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtAcct
                                          Where row.Field(Of String)("AccountID").StartsWith("64")
                                          Select row), JS_Common.JS_dtAcct))
        End With

        With New CL.CL_cmbAccountList
            Dim comboX As JS_ComboX = TryCast(dgvSetup.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            .ComboX = comboX
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtAcct
                                          Where row.Field(Of String)("AccountID").StartsWith("6")
                                          Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbSale As New CL.CL_cmbAccountList
        Dim cmbRetn As New CL.CL_cmbAccountList
        Dim comboXSale As JS_ComboX = TryCast(dgvSetup.Columns("SaleAcctID").ColumnEdit, JS_ComboX)
        Dim comboXRetn As JS_ComboX = TryCast(dgvSetup.Columns("RetnAcctID").ColumnEdit, JS_ComboX)
        ' Sale and return columns share the prefix-"5" query. The discount list uses "521", a
        ' subset of it, so "5211" is offered in all three.
        Dim mydtSale = (From row As DataRow In JS_Common.JS_dtAcct
                        Where row.Field(Of String)("AccountID").StartsWith("5")
                        Select row)
        With cmbSale
            .ComboX = comboXSale : .DataSet(JS_Data.JS_Linq2Table(mydtSale, JS_Common.JS_dtAcct))
        End With
        With cmbRetn
            .ComboX = comboXRetn : .DataSet(JS_Data.JS_Linq2Table(mydtSale, JS_Common.JS_dtAcct))
        End With

        With New CL.CL_cmbAccountList
            Dim comboX As JS_ComboX = TryCast(dgvSetup.Columns("DisAcctID").ColumnEdit, JS_ComboX)
            .ComboX = comboX
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtAcct
                                          Where row.Field(Of String)("AccountID").StartsWith("521")
                                          Select row), JS_Common.JS_dtAcct))
        End With

        Dim searchProj As JS_SearchX = TryCast(dgvSetup.Columns("ProjID").ColumnEdit, JS_SearchX)
        With New CL.CL_slkProjList
            .SearchX = searchProj
            ' Projects, jobs and costs take full copies of the shared tables, so these editors
            ' hold their own rows instead of the JS_Common ones.
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With

        Dim searchJob As JS_SearchX = TryCast(dgvSetup.Columns("JobID").ColumnEdit, JS_SearchX)
        With New CL.CL_slkJobList
            .SearchX = searchJob
            .DataSet(JS_Common.JS_dtJob.Copy)
        End With

        Dim searchCost As JS_SearchX = TryCast(dgvSetup.Columns("CostID").ColumnEdit, JS_SearchX)
        With New CL.CL_slkCostList
            .SearchX = searchCost
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With
    End Sub
    Public Sub SM_Load()
        ' Setup values are refreshed first and the default list is loaded next, so the checkboxes
        ' and the grid show the current stored state.
        AP_Shared.SetupSM.DataGet()
        AP_Shared.DefaultSM.ListLoad()

        dgcSetup.DataSource = AP_Shared.DefaultSM.ListData

        chkIsDisPost.Checked = AP_Shared.SetupSM.IsDisPost
        chkIsCRS.Checked = AP_Shared.SetupSM.IsCRS
        chkIsUseSPM.Checked = AP_Shared.SetupSM.IsUseSPM
        chkIsUseSPD.Checked = AP_Shared.SetupSM.IsUseSPD
        chkIsOverSO.Checked = AP_Shared.SetupSM.IsOverSO
        chkIsMonSVI.Checked = AP_Shared.SetupSM.IsMonSVI
        nudiEarlySVI.Value = AP_Shared.SetupSM.iEarlySVI
        cmbNoneVatAcctID.Text = AP_Shared.SetupSM.NoneVatAcctID
        cmbComExpAcctID.Text = AP_Shared.SetupSM.ComExpAcctID

    End Sub
#Region "Save"
    Public Function SM_Save() As Boolean
        dgvSetup.ErrorReset()
        ' Focus moves to the spinner before any values are read. This takes focus off the grid
        ' editor that may still hold a pending edit.
        nudiEarlySVI.Focus()

        AP_Shared.SetupSM.IsDisPost = chkIsDisPost.Checked
        AP_Shared.SetupSM.IsCRS = chkIsCRS.Checked
        AP_Shared.SetupSM.IsUseSPM = chkIsUseSPM.Checked
        AP_Shared.SetupSM.IsUseSPD = chkIsUseSPD.Checked
        AP_Shared.SetupSM.IsOverSO = chkIsOverSO.Checked
        AP_Shared.SetupSM.IsMonSVI = chkIsMonSVI.Checked
        AP_Shared.SetupSM.iEarlySVI = nudiEarlySVI.Value
        AP_Shared.SetupSM.NoneVatAcctID = cmbNoneVatAcctID.Text
        AP_Shared.SetupSM.ComExpAcctID = cmbComExpAcctID.Text
        ' The steps run as delete, save list, then save setup, and the method stops at the first
        ' one that fails. Earlier steps are not undone: if ListSave fails, the deletion stays, and
        ' SetupSM keeps the new values only in memory.
        If Not AP_Shared.DefaultSM.ListDel() Then Return False
        If Not AP_Shared.DefaultSM.ListSave() Then Return False
        If Not AP_Shared.SetupSM.DataSave Then Return False

        ' The controls are reloaded only after all three saves succeed, so they show what was
        ' stored.
        SM_Load()

        Return True
    End Function
#End Region
End Class
