' A settings screen that shows and saves several groups of payroll setup values and a department
' table. On load, the grid and its lookup editors are configured first. HR_Load then reads the
' four setup objects and the department rows into the numeric, check box and grid controls.
' HS_Load fills five account combos and sets their text from the stored account IDs. HR_Save
' copies every control back into the setup objects, saves each group in a fixed order, and reloads
' everything only when all saves succeed.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.CL
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports System.Linq

Partial Public Class HR_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Property Public"
    ''' <summary>
    ''' Department rows bound to dgcSetup; DepartLoad replaces this table, and DepartSave sends its
    ''' rows back through a stored procedure.
    ''' </summary>
    Public Property ListData As DataTable
#End Region

#Region "Property Private"
    ''' <summary>
    ''' Each object holds one group of settings, filled by its DataGet and written by its DataSave.
    ''' HR_Load and HS_Load read these objects into the controls, and HR_Save writes the controls
    ''' back into the same instances.
    ''' </summary>
    Private Property SetupHR As New HR_clsSetup
    Private Property SetupHI As New HI_clsSetup
    Private Property SetupHS As New HS_clsSetup
    Private Property SetupHT As New HT_clsSetup
    Private Property SetupHK As New HK_clsSetup
#End Region

#Region "System.Load"
    ''' <summary>
    ''' Grid runs before HR_Load so the column editors and lookups are set up before DepartLoad
    ''' binds the department rows.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Return
        If JS_Common.JS_DesignMode Then Return
        Grid()
        HR_Load()
        HS_Load()
    End Sub

#End Region

#Region "Grid"
    Public Sub StatusChanged(ByVal iStatus As Byte)
        ' A status of 2 or more makes the grid editable; 0 or 1 makes it read-only. For example,
        ' StatusChanged(1) gives ReadOnly = True.
        dgvSetup.OptionsBehavior.ReadOnly = IIf(iStatus >= 2, False, True)

    End Sub

#End Region

#Region "HS_Load"
    Private Sub HS_Load()
        Dim clCMB As New CL_cmbAccountList
        With clCMB
            .Combo = cmbSIAcctID
            ' Each combo lists only accounts whose AccountID starts with the given prefix. For
            ' example, "33831" is offered here but not in the "3384" combo below.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3383") Select row), JS_Common.JS_dtAcct))
        End With

        Dim clCMB2 As New CL_cmbAccountList
        With clCMB2
            .Combo = cmbHIAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3384") Select row), JS_Common.JS_dtAcct))
        End With

        Dim clCMB3 As New CL_cmbAccountList
        With clCMB3
            .Combo = cmbJLAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3386") Select row), JS_Common.JS_dtAcct))
        End With

        Dim clCMB4 As New CL_cmbAccountList
        With clCMB4
            .Combo = cmbUFAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3382") Select row), JS_Common.JS_dtAcct))
        End With

        Dim clCMB5 As New CL_cmbAccountList
        With clCMB5
            .Combo = cmbPITAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3335") Select row), JS_Common.JS_dtAcct))
        End With

        ' The combos are filled before their Text is set from the values just loaded.
        SetupHS.DataGet()
        cmbSIAcctID.Text = SetupHS.SIAcctID
        cmbHIAcctID.Text = SetupHS.HIAcctID
        cmbJLAcctID.Text = SetupHS.JLAcctID
        cmbUFAcctID.Text = SetupHS.UFAcctID
        cmbPITAcctID.Text = SetupHS.PITAcctID
    End Sub

#End Region

#Region "KMY1 (ex-SetUp)"
    ''' <summary>
    ''' Public so it can be called both from Me_Load and after a successful save. DepartLoad also
    ''' rebinds the grid, which discards any unsaved grid edits.
    ''' </summary>
    Public Sub HR_Load()
        SetupHR.DataGet()
        SetupHI.DataGet()
        SetupHT.DataGet()
        SetupHK.DataGet()
        DepartLoad()
        nudOldMan.Value = SetupHR.OldMan
        nudOldWoman.Value = SetupHR.OldWoman
        nudInsurDay.Value = SetupHI.InsurDay
        nudInsurBasic.Value = SetupHI.InsurBasic


        nudSalaryMaxSI.Value = SetupHI.SalaryMaxSI
        nudPercentSI1.Value = SetupHI.PercentSI1
        nudPercentSI2.Value = SetupHI.PercentSI2
        nudSalaryMaxHI.Value = SetupHI.SalaryMaxHI
        nudPercentHI1.Value = SetupHI.PercentHI1
        nudPercentHI2.Value = SetupHI.PercentHI2
        nudSalaryMaxJL.Value = SetupHI.SalaryMaxJL
        nudPercentJL1.Value = SetupHI.PercentJL1
        nudPercentJL2.Value = SetupHI.PercentJL2
        nudSalaryMaxUF.Value = SetupHI.SalaryMaxUF
        nudPercentUF1.Value = SetupHI.PercentUF1
        nudPercentUF2.Value = SetupHI.PercentUF2
        nudiSeniority1.Value = SetupHT.iSeniority1
        nudiSeniority2.Value = SetupHT.iSeniority2
        nudOverHourD.Value = SetupHT.OverHourD
        nudOverHourW.Value = SetupHT.OverHourW
        nudOverHourM.Value = SetupHT.OverHourM
        nudOverHourY.Value = SetupHT.OverHourY
        nudiItemWork.Value = SetupHT.iItemWork
        nudiSplitOT.Value = SetupHT.iSplitOT
        nudiMethod.Value = SetupHT.iMethod
        nudiMultiScan.Value = SetupHT.iMultiScan
        nudMinMinuteT.Value = SetupHT.MinMinuteT
        chkIsAdj.Checked = SetupHT.IsAdj
        chkIsCtrlOT.Checked = SetupHT.IsCtrlOT
        chkIsCtrlOD.Checked = SetupHT.IsCtrlOD
        chkIsCtrlDup.Checked = SetupHT.IsCtrlDup
        nudScoreType.Value = SetupHK.ScoreType
        nudScoreStd.Value = SetupHK.ScoreStd

    End Sub

#End Region

#Region "KMY2 (Ex-Save)"
    Public Function HR_Save() As Boolean
        ' Clears error marks left on the grid by an earlier failed save.
        dgvSetup.ErrorReset()
        nudOverHourD.Focus()
        SetupHR.OldMan = nudOldMan.Value
        SetupHR.OldWoman = nudOldWoman.Value
        SetupHI.InsurDay = nudInsurDay.Value
        SetupHI.InsurBasic = nudInsurBasic.Value

        SetupHI.SalaryMaxSI = nudSalaryMaxSI.Value
        SetupHI.PercentSI1 = nudPercentSI1.Value
        SetupHI.PercentSI2 = nudPercentSI2.Value
        SetupHI.SalaryMaxHI = nudSalaryMaxHI.Value
        SetupHI.PercentHI1 = nudPercentHI1.Value
        SetupHI.PercentHI2 = nudPercentHI2.Value

        SetupHI.SalaryMaxJL = nudSalaryMaxJL.Value
        SetupHI.PercentJL1 = nudPercentJL1.Value
        SetupHI.PercentJL2 = nudPercentJL2.Value
        SetupHI.SalaryMaxUF = nudSalaryMaxUF.Value
        SetupHI.PercentUF1 = nudPercentUF1.Value
        SetupHI.PercentUF2 = nudPercentUF2.Value
        SetupHT.iSeniority1 = nudiSeniority1.Value
        SetupHT.iSeniority2 = nudiSeniority2.Value
        SetupHT.OverHourD = nudOverHourD.Value


        SetupHT.OverHourW = nudOverHourW.Value
        SetupHT.OverHourM = nudOverHourM.Value
        SetupHT.OverHourY = nudOverHourY.Value
        SetupHT.iItemWork = nudiItemWork.Value
        SetupHT.iSplitOT = nudiSplitOT.Value
        SetupHT.iMethod = nudiMethod.Value
        SetupHT.iMultiScan = nudiMultiScan.Value
        SetupHT.MinMinuteT = nudMinMinuteT.Value
        SetupHT.IsAdj = chkIsAdj.Checked
        SetupHT.IsCtrlOT = chkIsCtrlOT.Checked
        SetupHT.IsCtrlOD = chkIsCtrlOD.Checked
        SetupHT.IsCtrlDup = chkIsCtrlDup.Checked
        SetupHK.ScoreType = nudScoreType.Value
        SetupHK.ScoreStd = nudScoreStd.Value

        ' The combo Text is stored as typed or selected, so an ID outside the filtered list is
        ' still copied here.
        SetupHS.SIAcctID = cmbSIAcctID.Text
        SetupHS.HIAcctID = cmbHIAcctID.Text
        SetupHS.JLAcctID = cmbJLAcctID.Text
        SetupHS.UFAcctID = cmbUFAcctID.Text
        SetupHS.PITAcctID = cmbPITAcctID.Text

        ' The detail check runs before anything is written. The saves then run one by one, and the
        ' first failure returns False. Groups already saved by then stay saved, and the controls
        ' keep the user's values because no reload happens.
        If IsCheckDetail() = False Then Return False
        If SetupHR.DataSave = False Then Return False
        If SetupHI.DataSave = False Then Return False
        If SetupHT.DataSave = False Then Return False
        If SetupHK.DataSave = False Then Return False
        If SetupHS.DataSave() = False Then Return False
        If DepartSave() = False Then Return False
        ' Reloading after success brings the controls and the grid back in line with what the
        ' setup objects and the department procedure now return.
        HR_Load()
        HS_Load()
        Return True
    End Function

#End Region

#Region "Grid"
    Private Sub Grid()
        ' The grid is made editable while its layout is applied and then set back to read-only.
        StatusChanged(3)
        dgcSetup.Dock = DockStyle.Fill
        Dim clGrid As New JS_GridLayout
        With clGrid
            .GridID = "ADSHR"
            .GridView = dgvSetup
            .Layout()
        End With
        dgvSetup.OptionsSelection.MultiSelect = True
        ' Lets the user select individual cells across rows rather than whole rows.
        dgvSetup.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        StatusChanged(1)
        Dim clCMB As New CL_cmbAccountList
        With clCMB
            .ComboX = TryCast(dgvSetup.Columns("SalaryAcctID").ColumnEdit, JS_ComboX)
            ' Salary accounts are limited to IDs starting with "334". Expense accounts below are
            ' instead filtered on the iAccount byte column equal to 7.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("334") Select row), JS_Common.JS_dtAcct))
        End With
        Dim clCMB2 As New CL_cmbAccountList
        With clCMB2
            .ComboX = TryCast(dgvSetup.Columns("ExpAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 7 Select row), JS_Common.JS_dtAcct))
        End With
        Dim clGridSearchX As New CL_slkProjList
        With clGridSearchX
            .SearchX = TryCast(dgvSetup.Columns("ProjID").ColumnEdit, JS_SearchX)
            ' Each lookup gets its own copy of the shared table, so changes made through the
            ' lookup do not touch JS_Common.JS_dtProj.
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With




        Dim clGridSearchX2 As New CL_slkJobList
        With clGridSearchX2
            .SearchX = TryCast(dgvSetup.Columns("JobID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Common.JS_dtJob.Copy)
        End With
        Dim clGridSearchX3 As New CL_slkCostList
        With clGridSearchX3
            .SearchX = TryCast(dgvSetup.Columns("CostID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With
    End Sub

    ''' <summary>
    ''' Calls the load procedure with no parameters and binds the result directly to the grid.
    ''' </summary>
    Sub DepartLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spDepart_Load"
            .SqlParaClear()
            ListData = .ReturnDataTable
        End With
        '--- GridLoad
        dgcSetup.DataSource = ListData
    End Sub

    Function DepartSave() As Boolean
        ' Every row that is not deleted and has no pending change is marked Added. This sends the
        ' whole table through the save procedure, not just the edited rows. For example, with
        ' three loaded rows where one is edited and one is deleted, the untouched row becomes
        ' Added, the edited one stays Modified, and the deleted one stays Deleted. The Unchanged
        ' check matters because SetAdded throws on rows in any other state.
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ' Commits any edit still pending on the row before the table is saved.
            ListData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spDepart_Save"
            .SqlParaClear()
            ' Each parameter is bound to the DataTable column of the same name, so every saved row
            ' supplies its own values.
            .SqlParaAdd("@DepartID", SqlDbType.VarChar, 20, "DepartID")
            .SqlParaAdd("@SalaryAcctID", SqlDbType.VarChar, 20, "SalaryAcctID")
            .SqlParaAdd("@ExpAcctID", SqlDbType.VarChar, 20, "ExpAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@iEmpMin", SqlDbType.Decimal, 20, "iEmpMin")
            .SqlParaAdd("@iEmpMax", SqlDbType.Decimal, 20, "iEmpMax")
            .SqlParaAdd("@iEmpAVG", SqlDbType.Decimal, 20, "iEmpAVG")
            ' The result of TableSave is what HR_Save checks as the last step before reloading.
            Return .TableSave(ListData)
        End With
    End Function

#End Region
End Class
