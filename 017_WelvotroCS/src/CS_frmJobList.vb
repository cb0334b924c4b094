' Lists the jobs for the data ID chosen in a combo, lets the user tick rows, and saves the ticked
' rows in two steps. Loading the form builds the grid and the combo. The Add button runs DataLoad,
' which checks the combo and then fetches rows via CS_spJobList_Get. Save checks that rows are
' ticked, writes their JobIDs to a list keyed by the session and menu with TempSave, calls
' CS_spJobList_Save with that same session ID, and reloads. TempSave must therefore run before
' DataSave.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class CS_frmJobList
    Private Property ListData As DataTable

    Private Sub Grid()
        Me.dgcList.Dock = DockStyle.Fill

        Dim clsGrid As New JS_GridLayout
        With clsGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        Dim clsList As New CL.CS_cmbDataList
        With clsList
            .Combo = cmbDataID
            .DataLoad()
        End With

        ' With exactly one entry, the combo selects it so the user need not pick it.
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0
    End Sub
    Private Sub DataLoad()
        ' Step 1 checks only the combo, so loading works even when no rows are ticked.
        If BefSave(1) = False Then Exit Sub

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spJobList_Get"

            .SqlParaClear()
            .SqlParaAdd("@DataID", cmbDataID.Text)
            ListData = .ReturnDataTable
        End With

        Me.dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub
    Private Function DataSave()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spJobList_Save"

            .SqlParaClear()
            ' This is the same SessionID that TempSave stored the ticked JobIDs under.
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    Private Function TempSave()
        Dim clsList As New AP.CZ_clsSelectedList
        With clsList
            .SessionID = MenuAllow.ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            ' Clears earlier entries for this session and menu first, so only the current ticks
            ' get stored.
            .DataDel()

            For iRow = 0 To dgvList.GetSelectedRows.Count - 1
                ' GetSelectedRows returns row handles; GetDataRow maps each one back to its
                ' DataTable row to read JobID.
                Dim rowData As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(iRow))
                .EntryID = rowData("JobID")
                .DataAdd()
            Next

            If .DataSave = True Then Return True
            Return False
        End With
    End Function
    Private Function BefSave(iStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        If JS_Funs.JS_ErrorValidate(cmbDataID, "") = True Then Return False
        ' Step 1 returns here. Any other step value also requires at least one ticked row.
        If iStep = 1 Then Return True

        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            ' Save stays enabled only while the grid has rows that could be ticked.
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Return False
        End If

        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()

        iStatus = 1
    End Sub

    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        Me.txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Any failing step jumps to EndDo, which skips the reload and success alert and resets
        ' Save from the row count.
        If BefSave(0) = False Then GoTo EndDo
        If Not TempSave() Then GoTo EndDo
        If Not DataSave() Then GoTo EndDo
        DataLoad()

        JS_Funs.JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
        Exit Sub
EndDo:
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub
End Class
