' Lists stages for the data ID picked in the combo and saves the checked rows. Grid sets up the
' layout, checkbox multi-selection and the combo when the form loads, and Add reloads the list.
' Save validates, writes the StageID of each checked row to a selected list keyed by session and
' menu, runs the save procedure with the same SessionID, then reloads. The Save button is enabled
' only while the grid has rows.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class CS_frmStageList
    ' dữ liệu
    Private Property ListData As DataTable
    '---------------------------------------------
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        '
        Dim dgLayout As New JS_GridLayout
        With dgLayout
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        '
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
        '
        Dim cmb As New CS_cmbDataList
        With cmb
            .Combo = cmbDataID
            .DataLoad()
        End With
        '
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0
    End Sub
    '
    Private Sub DataLoad()
        ' Step 1 checks only the combo; if that check fails, nothing is queried and the grid keeps
        ' its previous rows.
        If BefSave(1) = False Then Exit Sub
        '
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spStageList_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", cmbDataID.Text)
            ListData = .ReturnDataTable()
        End With
        ' Rebinding raises DataSourceChanged, which enables Save only when the procedure returned
        ' rows.
        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub
    '
    Private Function DataSave()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spStageList_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function
    '
    Private Function TempSave()
        Dim tmp As New CZ_clsSelectedList
        With tmp
            .SessionID = Me.MenuAllow.ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .DataDel()
            '
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Dim dr = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .EntryID = dr("StageID")
                .DataAdd()
            Next
            If .DataSave() = True Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Step 1 stops after the combo check; any other step, such as 0 from Save, also requires a
    ''' checked row.
    ''' </summary>
    Private Function BefSave(iStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        '
        JS_ActionBar1.MsgClear()
        ' A True result from JS_ErrorValidate means the combo failed validation.
        If JS_ErrorValidate(cmbDataID, "") = True Then Return False
        '
        If iStep = 1 Then Return True
        '
        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            ' Save stays usable when rows exist, so the user can check some and retry.
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Return False
        End If
        Return True
    End Function
    '======================================================
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Grid()
        '
        Me.iStatus = 1
    End Sub
    '
    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub
    '
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        JS_ActionBar1.SaveEnable = (dgvList.RowCount > 0)
    End Sub
    '
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub
    '
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Order matters: the selection must be stored under the session before the save procedure
        ' runs with that SessionID, and any failing step jumps to sw_err.
        If BefSave(0) = False Then GoTo sw_err
        If Not TempSave() Then GoTo sw_err
        If Not DataSave() Then GoTo sw_err
        DataLoad()
        JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
        Exit Sub
' Reached only on failure; Save is enabled again only if the grid still has rows.
sw_err:  JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub
End Class
