' Provides an order-manager settings panel. It lays out an editable grid, binds its column editors
' and the standalone controls to filtered subsets of the shared lookup tables, and then fills
' everything from AP_Shared.SetupOM and AP_Shared.DefaultOM. OM_Save copies the controls back into
' SetupOM, replaces the stored default list with the grid's rows, saves the setup and reloads.
' Whether the grid can be edited is set through StatusChanged.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Public Class OM_ucSetup
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both design-mode checks return before any shared table or database is touched, so the
        ' form designer can open the control.
        If MyBase.DesignMode Then Return
        If JS_Common.JS_DesignMode Then Return

        ' OM_Grid runs first so the column editors have their lists before OM_Load binds the grid
        ' to data.
        OM_Grid() : OM_Load()
    End Sub
    Public Sub StatusChanged(ByVal iStatus As Byte)
        ' A status of 2 or more makes the grid editable, and 0 or 1 makes it read-only. For
        ' example, 3 gives ReadOnly = False and 1 gives ReadOnly = True.
        dgvSetupOM.OptionsBehavior.ReadOnly = IIf(iStatus >= 2, False, True)
    End Sub
#Region "Order Manager"
    Private Sub OM_Grid()
        ' The grid is editable while its layout is applied.
        Call StatusChanged(3)

        dgcSetupOM.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "ADSOM" : .GridView = dgvSetupOM : .Layout()
        End With
        dgvSetupOM.OptionsSelection.MultiSelect = True
        dgvSetupOM.OptionsSelection.MultiSelectMode = 1

        ' The grid goes back to read-only after layout, so it stays locked until a caller passes a
        ' status of 2 or more.
        Call StatusChanged(1)

        With New CL_cmbStoreList
            Dim store As JS_ComboX = TryCast(dgvSetupOM.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' The store editor lists only rows whose iStore is 2. JS_Linq2Table turns the filtered
            ' rows into a table, using JS_dtStore as the second argument.
            Dim rowStore = From row In JS_Common.JS_dtStore
                Where row.Field(Of Byte)("iStore") = 2
                Select row
            .IsAllow = False : .ComboX = store : .DataSet(JS_Data.JS_Linq2Table(rowStore, JS_Common.JS_dtStore))
        End With
        With New CL_slkItemList
            Dim rowItem = From row In JS_Common.JS_dtItem
                Where row.Field(Of Byte)("iItem") = 0
                Select row
            .Search = slkItemID : .DataSet(JS_Data.JS_Linq2Table(rowItem, JS_Common.JS_dtItem))
        End With
        With New CL_cmbAccountList
            Dim rowAcct = From row In JS_Common.JS_dtAcct
                Where row.Field(Of Byte)("iAccount") = 4 'Thuế suất
                Select row
            .Combo = cmbNoneVatAcctID : .DataSet(JS_Data.JS_Linq2Table(rowAcct, JS_Common.JS_dtAcct))
        End With
        With New CL_cmbAccountList
            Dim rowAcct = From row In JS_Common.JS_dtAcct
                Where row.Field(Of Byte)("iAccount") = 8 'Ngân hàng
                Select row
            .ComboX = TryCast(dgvSetupOM.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table(rowAcct, JS_Common.JS_dtAcct))
        End With
        With New CL_cmbAccountList
            Dim rowAcct = From row In JS_Common.JS_dtAcct
                Where row.Field(Of String)("AccountID").StartsWith("621") 'Chi phí nguyên liệu, vật liệu trực tiếp
                Select row
            .ComboX = TryCast(dgvSetupOM.Columns("ExpAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table(rowAcct, JS_Common.JS_dtAcct))
        End With
        With New CL_cmbAccountList
            Dim rowAcct = From row In JS_Common.JS_dtAcct
                Where row.Field(Of String)("AccountID").StartsWith("627") 'Chi phí sản xuất chung
                Select row
            .ComboX = TryCast(dgvSetupOM.Columns("FeeAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table(rowAcct, JS_Common.JS_dtAcct))
        End With
        Dim debtList1 As New CL_cmbAccountList, debtList2 As New CL_cmbAccountList
        Dim debtCombo1 As JS_ComboX = TryCast(dgvSetupOM.Columns("DebtAcctID1").ColumnEdit, JS_ComboX)
        Dim debtCombo2 As JS_ComboX = TryCast(dgvSetupOM.Columns("DebtAcctID2").ColumnEdit, JS_ComboX)
        ' Both debt editors reuse this one query. Because LINQ queries are deferred, it is
        ' evaluated again each time a DataSet call builds its table.
        Dim rowDebt = From row In JS_Common.JS_dtAcct
            Where {2, 3}.Contains(CInt(row.Field(Of Byte)("iAccount"))) 'Công nợ Có/NCC
            Select row
        With debtList1
            .ComboX = debtCombo1
            .DataSet(JS_Data.JS_Linq2Table(rowDebt, JS_Common.JS_dtAcct))
        End With
        With debtList2
            .ComboX = debtCombo2
            .DataSet(JS_Data.JS_Linq2Table(rowDebt, JS_Common.JS_dtAcct))
        End With
        With New CL_cmbAccountList
            Dim rowAcct = From row In JS_Common.JS_dtAcct
                Where row.Field(Of String)("AccountID").StartsWith("133") 'VAT được KT
                Select row
            .ComboX = TryCast(dgvSetupOM.Columns("VatAcctID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table(rowAcct, JS_Common.JS_dtAcct))
        End With
        With New CL_slkJobList
            .SearchX = TryCast(dgvSetupOM.Columns("JobID").ColumnEdit, JS_SearchX)
            ' Copy gives the lookup its own DataTable, so it does not bind the shared JS_dtJob
            ' directly.
            .DataSet(JS_Common.JS_dtJob.Copy)
        End With
        With New CL_slkCostList
            .SearchX = TryCast(dgvSetupOM.Columns("CostID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With
        With New CL_cmbItemIEMode
            .ComboX = TryCast(dgvSetupOM.Columns("IEModeID1").ColumnEdit, JS_ComboX)
            ' These lists are loaded through a query with this WHERE clause: unlocked modes with
            ' TransID OE here, and OF in the block below.
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='OE'))" : .DataLoad()
        End With
        With New CL_cmbItemIEMode
            .ComboX = TryCast(dgvSetupOM.Columns("IEModeID2").ColumnEdit, JS_ComboX)
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='OF'))" : .DataLoad()
        End With
    End Sub
    Public Sub OM_Load()
        ' Setup values are read first, then the default rows are loaded. The grid is bound
        ' directly to ListData, so grid edits change that list.
        Call AP_Shared.SetupOM.ListGet()
        Call AP_Shared.DefaultOM.ListLoad()
        dgcSetupOM.DataSource = AP_Shared.DefaultOM.ListData

        chkIsLossOE.Checked = AP_Shared.SetupOM.IsLossOE
        chkIsLossOF.Checked = AP_Shared.SetupOM.IsLossOF
        chkIsScrapOF.Checked = AP_Shared.SetupOM.IsScrapOF
        nudiEarlyOVF.Value = AP_Shared.SetupOM.iEarlyOVF
        chkIsMonOVF.Checked = AP_Shared.SetupOM.IsMonOVF
        slkItemID.Text = AP_Shared.SetupOM.ItemID
        cmbNoneVatAcctID.Text = AP_Shared.SetupOM.NoneVatAcctID
    End Sub
    ''' <summary>
    ''' Returns False at the first step that fails, and later steps are not run. OM_Load reloads the
    ''' screen only after all three saves succeed.
    ''' </summary>
    Public Function OM_Save() As Boolean
        ' Clears error marks left on the grid by an earlier attempt.
        dgvSetupOM.ErrorReset()

        AP_Shared.SetupOM.IsLossOE = chkIsLossOE.Checked
        AP_Shared.SetupOM.IsLossOF = chkIsLossOF.Checked
        AP_Shared.SetupOM.IsScrapOF = chkIsScrapOF.Checked
        ' CByte rounds the spinner value and throws OverflowException if it falls outside 0 to
        ' 255.
        AP_Shared.SetupOM.iEarlyOVF = CByte(nudiEarlyOVF.Value)
        AP_Shared.SetupOM.IsMonOVF = chkIsMonOVF.Checked
        AP_Shared.SetupOM.ItemID = slkItemID.Text
        AP_Shared.SetupOM.NoneVatAcctID = cmbNoneVatAcctID.Text

        ' The old default rows are deleted before ListSave writes the grid's current rows.
        If Not AP_Shared.DefaultOM.ListDel() Then Return False
        If Not AP_Shared.DefaultOM.ListSave() Then Return False
        If Not AP_Shared.SetupOM.ListSave() Then Return False
        OM_Load() : Return True
    End Function

#End Region
End Class
