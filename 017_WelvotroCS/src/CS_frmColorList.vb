' Loads a color list for the data ID chosen in the combo and lets the user tick rows and save them
' against that data ID. Save first writes the ticked ColorIDs into a selection list keyed by
' session and menu, then runs the save procedure with the same session ID, so the procedure can
' pick those rows up. The list is reloaded after a successful save.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class CS_frmColorList
    Private Property ListData As DataTable 'Dữ liệu nguồn
#Region "Funtions"

    ''' <summary>
    ''' Applies the grid layout stored under the menu ID and turns on checkbox multi-select, which
    ''' is what GetSelectedRows in TempSave and BefSave reads.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim oLayout As New JS_GridLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        Dim oCbo As New CS_cmbDataList
        With oCbo
            .Combo = cmbDataID
            .DataLoad()
        End With

        ' When the combo has exactly one entry it is selected at once, so the user does not have
        ' to pick it.
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0
    End Sub

    Private Sub DataLoad()
        ' Step 1 checks only that the combo has a value; whether any rows are ticked does not
        ' matter when loading.
        If Not BefSave(1) Then Exit Sub
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spColorList_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", cmbDataID.Text)
            ListData = .ReturnDataTable
        End With
        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Returns the ExecNonQuery result, which the save handler treats as success or failure.
    ''' </summary>
    Private Function DataSave()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spColorList_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

    Private Function TempSave()
        Dim oTem As New CZ_clsSelectedList
        With oTem
            .SessionID = MenuAllow.ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            ' Clears the earlier list for this session and menu first, so the save sees only the
            ' current ticks.
            .DataDel()
            For I As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Dim rHand As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(I))
                .EntryID = CType(rHand("ColorID"), String)
                .DataAdd()
            Next
            If Not .DataSave Then Return False
        End With
        Return True
    End Function
    ''' <summary>
    ''' With iStep 1 the method stops after the combo check; any other value also requires at least
    ''' one ticked row.
    ''' </summary>
    Private Function BefSave(iStep As Byte) As Boolean 'Điều kiện thực hiện Save
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        'Điều kiện check bắt buộc nhập
        If JS_ErrorValidate(cmbDataID, "") Then Return False
        If iStep = 1 Then Return True
        'Yêu cầu phải chọn dữ liệu thừa hưởng
        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Return False
        End If

        Return True
    End Function
#End Region

#Region "EVENT"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Grid()
        IStatus = 1
    End Sub
    Private Sub cmbDataID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataID.TextChanged
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Save is enabled only when the grid has rows.
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        Call DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Each step runs only if the one before it succeeded. Any failure drops to the last line,
        ' which sets Save back from the row count. Success reloads the list, shows the alert and
        ' exits.
        If Not BefSave(iStep:=0) Then
        ElseIf Not TempSave() Then
        ElseIf Not DataSave() Then
        Else
            DataLoad()
            JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
            Exit Sub
        End If
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub
#End Region
End Class
