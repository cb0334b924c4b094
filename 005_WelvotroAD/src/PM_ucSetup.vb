' A user control for viewing and editing PM settings: a grid bound to the DefaultPM list plus
' standalone checkboxes, a numeric box and a combo backed by SetupPM. On load, outside design
' mode, PM_GridView runs first so that the layout and every lookup editor are attached to the grid
' columns before PM_Load binds data to them. StatusChanged switches the grid between read-only and
' editable. PM_Save writes the controls into SetupPM, runs the list delete, the list save and the
' setup save in that order, and reloads only when all three succeed.
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class PM_ucSetup
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both design-mode checks stop the lookup and data loading from running inside the
        ' designer.
        If Me.DesignMode = True Then Exit Sub
        If JS_Common.JS_DesignMode = True Then Exit Sub

        PM_GridView()
        PM_Load()
    End Sub

    Public Sub StatusChanged(ByVal iStatus As Byte)
        ' Any status below Inserted makes the grid read-only; Inserted and above make it editable.
        dgvSetup.OptionsBehavior.ReadOnly = IIf(iStatus >= EnmStatus.Inserted, False, True)
    End Sub

    Private Sub PM_GridView()
        ' The saved layout is applied with the grid editable, so its columns get their editors.
        StatusChanged(EnmStatus.Init)
        dgcSetup.Dock = DockStyle.Fill
        Dim JSM_GridLayout = New JS_GridLayout With {.GridID = "ADSPM", .GridView = dgvSetup}
        JSM_GridLayout.Layout()
        JSM_GridLayout = Nothing
        dgvSetup.OptionsSelection.MultiSelect = True
        dgvSetup.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        ' The grid stays at Insert status until the host calls StatusChanged again.
        StatusChanged(EnmStatus.Insert)

        With New CL.CL_cmbStoreList
            ' TryCast gives Nothing when the column's editor is not a JS_ComboX, and that Nothing
            ' is handed to the list object unchanged.
            Dim cmb As JS_ComboX = TryCast(dgvSetup.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' Stores whose iStore is 2, 3, 4 or 6 are left out of the StoreID choices.
            Dim d = From row In JS_Common.JS_dtStore Where {2, 3, 4, 6}.Contains(row.Field(Of Byte)("iStore")) = False Select row
            .IsAllow = False
            .ComboX = cmb
            .DataSet(JS_Data.JS_Linq2Table(d, JS_Common.JS_dtStore))
        End With

        With New CL.CL_slkObjectList
            Dim cmb As JS_SearchX = TryCast(dgvSetup.Columns("StaffID").ColumnEdit, JS_SearchX)
            Dim d = From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsEmployee") = True Select row

            .SearchX = cmb
            .DataSet(JS_Data.JS_Linq2Table(d, JS_Common.JS_dtObject))
        End With

        ' Each debt column gets its own list object, while both read the one query dDebt. LINQ
        ' runs that query afresh on each enumeration, so each JS_Linq2Table call reads the current
        ' rows.
        Dim debtList1 As New CL.CL_cmbAccountList, debtList2 As New CL.CL_cmbAccountList
        Dim cmbAcct1 As JS_ComboX = TryCast(dgvSetup.Columns("DebtAcctID1").ColumnEdit, JS_ComboX)
        Dim cmbAcct2 As JS_ComboX = TryCast(dgvSetup.Columns("DebtAcctID2").ColumnEdit, JS_ComboX)
        Dim dDebt = From row In JS_Common.JS_dtAcct Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) = True Select row
        With debtList1
            .ComboX = cmbAcct1
            .DataSet(JS_Data.JS_Linq2Table(dDebt, JS_Common.JS_dtAcct))
        End With
        With debtList2
            .ComboX = cmbAcct2
            .DataSet(JS_Data.JS_Linq2Table(dDebt, JS_Common.JS_dtAcct))
        End With

        Dim vatList1 As New CL.CL_cmbAccountList, vatList2 As New CL.CL_cmbAccountList
        ' The same iAccount 4 filter feeds two places: the standalone cmbNoneVatAcctID combo and
        ' the grid's VatAcctID column.
        Dim cmbVatAcct As JS_Combo = cmbNoneVatAcctID
        Dim cmbVatAcctID As JS_ComboX = TryCast(dgvSetup.Columns("VatAcctID").ColumnEdit, JS_ComboX)
        Dim dVat = From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 4 Select row
        With vatList1
            .Combo = cmbVatAcct
            .DataSet(JS_Data.JS_Linq2Table(dVat, JS_Common.JS_dtAcct))
        End With
        With vatList2
            .ComboX = cmbVatAcctID
            .DataSet(JS_Data.JS_Linq2Table(dVat, JS_Common.JS_dtAcct))
        End With

        With New CL.CL_cmbAccountList
            Dim cmbAcct As JS_ComboX = TryCast(dgvSetup.Columns("TaxImpAcctID").ColumnEdit, JS_ComboX)
            ' The filter is a plain string prefix test, so "333301" matches and "33320" does not.
            Dim d = From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3333") = True Select row
            .ComboX = cmbAcct
            .DataSet(JS_Data.JS_Linq2Table(d, JS_Common.JS_dtAcct))
        End With

        With New CL.CL_cmbAccountList
            Dim cmbAcct As JS_ComboX = TryCast(dgvSetup.Columns("VatImpAcctID").ColumnEdit, JS_ComboX)
            Dim d = From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("33312") = True Select row
            .ComboX = cmbAcct
            .DataSet(JS_Data.JS_Linq2Table(d, JS_Common.JS_dtAcct))
        End With

        With New CL.CL_cmbAccountList
            Dim cmbAcct As JS_ComboX = TryCast(dgvSetup.Columns("EcsAcctID").ColumnEdit, JS_ComboX)
            Dim d = From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3332") = True Select row
            .ComboX = cmbAcct
            .DataSet(JS_Data.JS_Linq2Table(d, JS_Common.JS_dtAcct))
        End With

        Dim slkSearch As JS_SearchX = TryCast(dgvSetup.Columns("ProjID").ColumnEdit, JS_SearchX)
        With New CL.CL_slkProjList
            .SearchX = slkSearch
            ' Projects are not filtered, so the editor receives a copy of the whole shared table.
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With

    End Sub

    Sub PM_Load()
        ' SetupPM is fetched before the list, and every control below is then overwritten from it.
        SetupPM.DataGet()
        DefaultPM.ListLoad()

        dgcSetup.DataSource = DefaultPM.ListData

        chkIsCRS.Checked = SetupPM.IsCRS
        chkIsUsePPM.Checked = SetupPM.IsUsePPM
        chkIsLockPPM.Checked = SetupPM.IsLockPPM

        ' The numeric box takes an Integer, so iEarlyPVI is converted with CInt.
        nudiEarlyPVI.Value = CInt(SetupPM.iEarlyPVI)
        chkIsMonPVI.Checked = SetupPM.IsMonPVI
        cmbNoneVatAcctID.Text = SetupPM.NoneVatAcctID
    End Sub

    Function PM_Save() As Boolean
        dgvSetup.ErrorReset()

        cmbNoneVatAcctID.Focus()

        SetupPM.IsCRS = chkIsCRS.Checked
        SetupPM.IsUsePPM = chkIsUsePPM.Checked
        SetupPM.IsLockPPM = chkIsLockPPM.Checked

        SetupPM.iEarlyPVI = nudiEarlyPVI.Value
        SetupPM.IsMonPVI = chkIsMonPVI.Checked
        SetupPM.NoneVatAcctID = cmbNoneVatAcctID.Text

        ' Each step returns False at the first failure. The later steps and the reload are then
        ' skipped, while SetupPM keeps the values copied above.
        If DefaultPM.ListDel() = False Then Return False
        If DefaultPM.ListSave() = False Then Return False
        If SetupPM.DataSave() = False Then Return False

        ' A successful save is followed by a reload, so the grid and controls show the stored data
        ' again.
        Call PM_Load()

        Return True
    End Function

End Class
