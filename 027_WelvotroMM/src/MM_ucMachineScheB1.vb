' Loads the item-level rows of one plan into a single flat grid. IniGrid docks it and applies the
' "MSA2" layout. DataLoad then queries by MPMRowID and the plan row's ViewI3ID.
Imports Welvotro.Libs

Public Class MM_ucMachineScheB1

    Public Property MPMRowID As String
    Public Property PlanRow As DataRow
    Private Property ItemData As DataTable

    Public Sub IniGrid()
        dgcStep1.Dock = DockStyle.Fill

        '加载表格布局
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "MSA2"
            .GridView = dgvStep1
            .GridLayout()
        End With

        With dgvStep1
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
            .SqlParaAdd("@MPMRowID", MPMRowID)
            ' PlanRow must be set and contain a ViewI3ID column before DataLoad, otherwise this
            ' lookup throws.
            .SqlParaAdd("@ViewI3ID", PlanRow("ViewI3ID"))
            .SqlParaAdd("@IsItem", True)

            ItemData = .ReturnDataTable()
        End With
        '

        dgcStep1.DataSource = ItemData

        ' Runs after binding so column widths fit the rows just loaded.
        dgvStep1.BestFitColumns()
        '
    End Sub

End Class
