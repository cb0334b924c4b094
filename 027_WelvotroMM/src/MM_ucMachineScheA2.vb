' Shows a two-level machine schedule. IniGrid applies the saved "MSA1" and "MSA3" layouts and
' check-box multi-selection to the master and detail views. DataLoad then fetches both tables for
' MPMRowID, links them on ItemPlanID and binds the master table, so each master row expands into
' its detail rows in dgvMachine2.
Imports Welvotro.Libs

Public Class MM_ucMachineScheA2

    Public Property MPMRowID As String

    Private Property MachineSet As DataSet
    Private Property MachineData1 As DataTable 'Master
    Private Property MachineData2 As DataTable 'Detail

    Public Sub IniGrid()
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "MSA1"
            .GridView = dgvMachine1
            .GridLayout()
        End With
        With dgvMachine1
            ' Cell-mode multi-select with a check-box selector column, whose header box toggles
            ' every row at once.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        Dim Layout2 As New JS_GridLayout
        With Layout2
            .GridID = "MSA3"
            .GridView = dgvMachine2
            .GridLayout()
        End With
        With dgvMachine2
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
    End Sub

    Public Sub DataLoad()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheA_Get1"
            .SqlParaClear()
            ' MPMRowID is read here, so it must be set before DataLoad. MM_ucMachineScheB1 calls
            ' the same procedure with a plan's ViewI3ID and IsItem True.
            .SqlParaAdd("@MPMRowID", MPMRowID)
            .SqlParaAdd("@ViewI3ID", "")
            .SqlParaAdd("@IsItem", False)

            MachineData1 = .ReturnDataTable()
            '
            .SqlText = "MM_spMachineScheA_Get2"
            ' Clearing first drops the three Get1 parameters, so Get2 receives only @MPMRowID. The
            ' StoredProcedure command type carries over from above.
            .SqlParaClear()
            .SqlParaAdd("@MPMRowID", MPMRowID)
            MachineData2 = .ReturnDataTable()
        End With
        '

        MachineSet = New DataSet
        MachineSet.Tables.Clear()
        MachineSet.Tables.Add(MachineData1)
        MachineSet.Tables.Add(MachineData2)
        '
        MachineSet.Relations.Clear()
        ' By default the relation adds a unique constraint on the master ItemPlanID and a foreign
        ' key on the detail one. Duplicate master IDs, or a detail ID with no master row, make
        ' Relations.Add throw.
        Dim PCol As DataColumn = MachineSet.Tables(0).Columns("ItemPlanID")
        Dim CCOl As DataColumn = MachineSet.Tables(1).Columns("ItemPlanID")
        '
        MachineSet.Relations.Add("Machine", PCol, CCOl)

        '加载数据
        dgcMachine.DataSource = MachineSet.Tables(0)
        dgcMachine.ForceInitialize()
        ' The level name must equal the relation name "Machine" so the grid pairs dgvMachine2 with
        ' the child rows. ForceInitialize above builds the main view before the level is attached.
        dgcMachine.LevelTree.Nodes.Add("Machine", dgvMachine2)
        dgvMachine2.ViewCaption = "Chi tiết máy chạy"
    End Sub

    Private Sub dgvMachine2_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles dgvMachine2.PopupMenuShowing
        dgvMachine2.MenuShowing(e)
    End Sub
End Class
