' Copies one machine's capacity settings onto other machines of the same category. On load, the
' form shows the source machine and lists every other machine in its category in a check-box grid.
' For each ticked row, the print-bar button runs the copy procedure once. MacCateID and MachineID
' must be set before the form loads, because the list query and every copy depend on them.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class MM_frmCapacityCopy
    Public Property MacCateID As String
    Public Property MachineID As String
    Public Property MachineName As String
    Private Property ListData As DataTable
    '=============================================
    Private Sub Grid()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "S"
            .GridView = dgvList
            .GridLayout()
        End With
        '-
        dgvList.OptionsSelection.MultiSelect = True
        ' Check-box row selection lets several target machines be ticked at once; ClickExec reads
        ' exactly these selected rows.
        Me.dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    '---------------------------------------------
    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' IsCap is 1 when the machine already has capacity rows and 0 otherwise; the source
            ' machine is excluded so it cannot be its own target.
            .SqlText = "SELECT E.MachineID, E.MachineName1, " & vbCrLf & _
                "                (CASE WHEN (C.MachineID IS NULL) THEN 0 ELSE 1 END) AS IsCap " & vbCrLf & _
                "                FROM EM_tblMachine E" & vbCrLf & _
                "                LEFT JOIN MM_tblCapacity C ON E.MachineID=C.MachineID" & vbCrLf & _
                "                WHERE ((E.MacCateID=@MacCateID) AND (E.MachineID<>@MachineID))" & vbCrLf & _
                "                ORDER BY E.MachineID"
            ' JS_SVR serves both queries in this form, so earlier parameters are cleared first.
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@MachineID", MachineID)
            ListData = .ReturnDataTable
        End With
        '-
        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub
    '---------------------------------------------
    Private Function ListCopy(ByVal _MachineID2 As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacity_Copy"
            .SqlParaClear()
            ' The form's own machine is passed as MachineID1 and the ticked machine as MachineID2.
            .SqlParaAdd("@MachineID1", MachineID)
            .SqlParaAdd("@MachineID2", _MachineID2)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    '---------------------------------------------
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtMachineID.Text = MachineID
        txtMachineName1.Text = MachineName
        '-
        Call Grid()
        Call ListLoad()
    End Sub
    '---------------------------------------------
    Private Sub ClickExec(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_PrintBar1.Msg = "Anh/Chị chưa chọn máy để sao chép."
            Exit Sub
        End If
        '-
        For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            ' GetSelectedRows gives grid row handles, which GetDataRow maps back to rows of
            ' ListData.
            Dim dr As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            '-
            If ListCopy(CStr(dr("MachineID"))) = False Then
                ' The first failed copy ends the loop, so machines copied before it stay copied
                ' and the dialog stays open.
                Exit Sub
            End If
        Next
        '-
        Call AP_ShowStatusText("Đã sao chép năng suất thành công.")
        ' The dialog returns OK only after every ticked machine was copied.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
