' Shows a shared setup object's flags as checkboxes beside a grid. On load it lays out the grid,
' then calls DataGet on AP_Shared.SetupCL and copies its flags into the checkboxes. Saving copies
' the checkboxes back, deletes the stored setup, saves it again and reloads on success.
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class CL_ucSetup

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setup and loading are skipped in design mode.
        If Me.DesignMode Then Return
        If JS_Common.JS_DesignMode Then Return

        ' Gọi sub khởi tạo grid của bạn
        IniGrid()

        ' Gọi sub tải dữ liệu của bạn
        CL_Load()

    End Sub

    Public Sub StatusChanged(ByVal iStatus As Byte)
        ' Status 2 or higher makes the grid editable, so 3 unlocks it and 1 locks it.
        dgvSetup.OptionsBehavior.ReadOnly = IIf(iStatus >= 2, False, True)

    End Sub

    Private Sub IniGrid()
        ' The grid is editable while its layout is applied and read-only again afterwards.
        StatusChanged(3)

        dgcSetup.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = "ADSCL"
            .GridView = dgvSetup
            .Layout()

        End With

        dgvSetup.OptionsSelection.MultiSelect = True
        dgvSetup.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        StatusChanged(1)

    End Sub

    Public Sub CL_Load()
        AP_Shared.SetupCL.DataGet()

        chkIsFullLoad.Checked = AP_Shared.SetupCL.IsFullLoad
        chkIsAllowCLS.Checked = AP_Shared.SetupCL.IsAllowCLS
        chkIsAllowCLA.Checked = AP_Shared.SetupCL.IsAllowCLA
        chkIsAllowADD.Checked = AP_Shared.SetupCL.IsAllowADD
        chkIsLockedAB.Checked = AP_Shared.SetupCL.IsLockedAB

    End Sub

    Public Function CL_Save() As Boolean
        dgvSetup.ErrorReset()

        '[ CREATE SETUP OBJECT ]
        AP_Shared.SetupCL.IsFullLoad = chkIsFullLoad.Checked
        AP_Shared.SetupCL.IsAllowADD = chkIsAllowADD.Checked
        AP_Shared.SetupCL.IsAllowCLS = chkIsAllowCLS.Checked
        AP_Shared.SetupCL.IsAllowCLA = chkIsAllowCLA.Checked
        AP_Shared.SetupCL.IsLockedAB = chkIsLockedAB.Checked

        '[ DEL & SAVE & SUCCESS ]
        If Not AP_Shared.SetupCL.DataDel() Then
            Return False

        ElseIf Not AP_Shared.SetupCL.DataSave() Then
            Return False

        Else
            ' Reloading refreshes the checkboxes from the stored values.
            CL_Load()
            Return True

        End If

    End Function

End Class
