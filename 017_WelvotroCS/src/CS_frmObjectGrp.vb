''' <summary>
''' Lets the user pick a data ID, load that ID's object groups into a check-box grid, tick some rows
''' and save them. Add runs DataLoad. Save runs a chain: validation in BefSave, then TempSave stores
''' the ticked ObjGrpID values under the current session and menu, then DataSave calls the save
''' procedure with the same session ID. Each step runs only if the one before it returned True.
''' </summary>
Public Class CS_frmObjectGrp
    Private Property ListData As DataTable

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        Dim clsData As New CL.CS_cmbDataList
        With clsData
            .Combo = cmbDataID
            .DataLoad()
        End With

        ' With only one data ID available it is picked automatically, so the user can press Add
        ' straight away.
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0
    End Sub

    Private Sub DataLoad()
        ' Step 1 checks only the combo, because no rows need to be ticked before loading.
        If Not BefSave(1) Then Exit Sub

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spObjectGrp_Get"

            .SqlParaClear()
            .SqlParaAdd("@DataID", cmbDataID.Text)
            ListData = .ReturnDataTable

        End With

        ' Setting the grid's data source raises DataSourceChanged, which turns Save on only when
        ' rows came back.
        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub

    Private Function DataSave()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spObjectGrp_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)

            Return .ExecNonQuery
        End With
    End Function

    Private Function TempSave()
        With New AP.CZ_clsSelectedList
            .SessionID = MenuAllow.ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            ' Clears this session and menu's earlier entries first, so only the current ticks are
            ' saved. For example, ticking 3 rows adds 3 entries.
            .DataDel()

            Dim iRow As Integer = dgvList.GetSelectedRows.Count
            For i As Integer = 0 To iRow - 1
                Dim R As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .EntryID = R.Item("ObjGrpID")
                .DataAdd()
            Next

            If .DataSave Then Return True
            Return False
        End With
    End Function

    Private Function BefSave(ByVal iStep As Byte) As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        ' When this check returns True, validation stops with False.
        If Libs.JS_Funs.JS_ErrorValidate(cmbDataID, "") Then Return False

        ' Any other step value also needs at least one ticked row.
        If iStep = 1 Then Return True
        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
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
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' A failed step falls through to the last line, which sets Save from the row count.
        ' Success reloads the grid and returns early.
        If Not BefSave(0) Then

        ElseIf Not TempSave() Then

        ElseIf Not DataSave() Then

        Else
            DataLoad()
            Libs.JS_Funs.JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
            Exit Sub
        End If
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub
End Class
